Partial Class frmMakeTestWiz
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnMakeTest As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pBoxFormat As System.Windows.Forms.PictureBox
    Friend WithEvents lboxSelectFormat As System.Windows.Forms.ListBox
    Friend WithEvents rdoKaitouOnly As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMondaiOnly As System.Windows.Forms.RadioButton
    Friend WithEvents rdoBetubetu As System.Windows.Forms.RadioButton
    Friend WithEvents rdoKougo As System.Windows.Forms.RadioButton
    Friend WithEvents chkHistory As System.Windows.Forms.CheckBox
    Friend WithEvents txtDummy As System.Windows.Forms.TextBox
    Friend WithEvents dgMakeTest As DataGridExLib.clsDataGridEx
    Friend WithEvents rchJunjoSample As System.Windows.Forms.RichTextBox
    Friend WithEvents picKaitouOnly As System.Windows.Forms.PictureBox
    Friend WithEvents picMondaiOnly As System.Windows.Forms.PictureBox
    Friend WithEvents picBetubetu As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTipPaperFormat As System.Windows.Forms.ToolTip
    Friend WithEvents picKougo As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMakeTestWiz))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.pBoxFormat = New System.Windows.Forms.PictureBox
        Me.lboxSelectFormat = New System.Windows.Forms.ListBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rchJunjoSample = New System.Windows.Forms.RichTextBox
        Me.picKaitouOnly = New System.Windows.Forms.PictureBox
        Me.picMondaiOnly = New System.Windows.Forms.PictureBox
        Me.picBetubetu = New System.Windows.Forms.PictureBox
        Me.picKougo = New System.Windows.Forms.PictureBox
        Me.rdoKaitouOnly = New System.Windows.Forms.RadioButton
        Me.rdoMondaiOnly = New System.Windows.Forms.RadioButton
        Me.rdoBetubetu = New System.Windows.Forms.RadioButton
        Me.rdoKougo = New System.Windows.Forms.RadioButton
        Me.btnMakeTest = New System.Windows.Forms.Button
        Me.chkHistory = New System.Windows.Forms.CheckBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.txtDummy = New System.Windows.Forms.TextBox
        Me.dgMakeTest = New DataGridExLib.clsDataGridEx
        Me.ToolTipPaperFormat = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.pBoxFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.picKaitouOnly, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMondaiOnly, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBetubetu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKougo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.dgMakeTest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pBoxFormat)
        Me.GroupBox1.Controls.Add(Me.lboxSelectFormat)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(248, 160)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "用紙サイズ・用紙方向"
        '
        'pBoxFormat
        '
        Me.pBoxFormat.BackColor = System.Drawing.Color.Transparent
        Me.pBoxFormat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pBoxFormat.Image = CType(resources.GetObject("pBoxFormat.Image"), System.Drawing.Image)
        Me.pBoxFormat.Location = New System.Drawing.Point(136, 32)
        Me.pBoxFormat.Name = "pBoxFormat"
        Me.pBoxFormat.Size = New System.Drawing.Size(100, 100)
        Me.pBoxFormat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pBoxFormat.TabIndex = 1
        Me.pBoxFormat.TabStop = False
        '
        'lboxSelectFormat
        '
        Me.lboxSelectFormat.AllowDrop = True
        Me.lboxSelectFormat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lboxSelectFormat.ItemHeight = 12
        Me.lboxSelectFormat.Items.AddRange(New Object() {"A4横段組.dot"})
        Me.lboxSelectFormat.Location = New System.Drawing.Point(16, 24)
        Me.lboxSelectFormat.Name = "lboxSelectFormat"
        Me.lboxSelectFormat.Size = New System.Drawing.Size(112, 124)
        Me.lboxSelectFormat.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rchJunjoSample)
        Me.GroupBox2.Controls.Add(Me.picKaitouOnly)
        Me.GroupBox2.Controls.Add(Me.picMondaiOnly)
        Me.GroupBox2.Controls.Add(Me.picBetubetu)
        Me.GroupBox2.Controls.Add(Me.picKougo)
        Me.GroupBox2.Controls.Add(Me.rdoKaitouOnly)
        Me.GroupBox2.Controls.Add(Me.rdoMondaiOnly)
        Me.GroupBox2.Controls.Add(Me.rdoBetubetu)
        Me.GroupBox2.Controls.Add(Me.rdoKougo)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(8, 176)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(248, 232)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "問題・解答の順序"
        '
        'rchJunjoSample
        '
        Me.rchJunjoSample.BackColor = System.Drawing.SystemColors.Window
        Me.rchJunjoSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rchJunjoSample.Cursor = System.Windows.Forms.Cursors.Default
        Me.rchJunjoSample.Location = New System.Drawing.Point(136, 48)
        Me.rchJunjoSample.Name = "rchJunjoSample"
        Me.rchJunjoSample.ReadOnly = True
        Me.rchJunjoSample.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rchJunjoSample.Size = New System.Drawing.Size(80, 148)
        Me.rchJunjoSample.TabIndex = 15
        Me.rchJunjoSample.Text = ""
        '
        'picKaitouOnly
        '
        Me.picKaitouOnly.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picKaitouOnly.Image = CType(resources.GetObject("picKaitouOnly.Image"), System.Drawing.Image)
        Me.picKaitouOnly.Location = New System.Drawing.Point(40, 184)
        Me.picKaitouOnly.Name = "picKaitouOnly"
        Me.picKaitouOnly.Size = New System.Drawing.Size(33, 33)
        Me.picKaitouOnly.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKaitouOnly.TabIndex = 14
        Me.picKaitouOnly.TabStop = False
        '
        'picMondaiOnly
        '
        Me.picMondaiOnly.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMondaiOnly.Image = CType(resources.GetObject("picMondaiOnly.Image"), System.Drawing.Image)
        Me.picMondaiOnly.Location = New System.Drawing.Point(40, 136)
        Me.picMondaiOnly.Name = "picMondaiOnly"
        Me.picMondaiOnly.Size = New System.Drawing.Size(33, 33)
        Me.picMondaiOnly.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMondaiOnly.TabIndex = 13
        Me.picMondaiOnly.TabStop = False
        '
        'picBetubetu
        '
        Me.picBetubetu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBetubetu.Image = CType(resources.GetObject("picBetubetu.Image"), System.Drawing.Image)
        Me.picBetubetu.Location = New System.Drawing.Point(40, 80)
        Me.picBetubetu.Name = "picBetubetu"
        Me.picBetubetu.Size = New System.Drawing.Size(62, 41)
        Me.picBetubetu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBetubetu.TabIndex = 12
        Me.picBetubetu.TabStop = False
        '
        'picKougo
        '
        Me.picKougo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picKougo.Image = CType(resources.GetObject("picKougo.Image"), System.Drawing.Image)
        Me.picKougo.Location = New System.Drawing.Point(40, 24)
        Me.picKougo.Name = "picKougo"
        Me.picKougo.Size = New System.Drawing.Size(62, 41)
        Me.picKougo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKougo.TabIndex = 11
        Me.picKougo.TabStop = False
        '
        'rdoKaitouOnly
        '
        Me.rdoKaitouOnly.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoKaitouOnly.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoKaitouOnly.Location = New System.Drawing.Point(16, 196)
        Me.rdoKaitouOnly.Name = "rdoKaitouOnly"
        Me.rdoKaitouOnly.Size = New System.Drawing.Size(32, 16)
        Me.rdoKaitouOnly.TabIndex = 3
        '
        'rdoMondaiOnly
        '
        Me.rdoMondaiOnly.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoMondaiOnly.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoMondaiOnly.Location = New System.Drawing.Point(16, 148)
        Me.rdoMondaiOnly.Name = "rdoMondaiOnly"
        Me.rdoMondaiOnly.Size = New System.Drawing.Size(32, 16)
        Me.rdoMondaiOnly.TabIndex = 2
        '
        'rdoBetubetu
        '
        Me.rdoBetubetu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoBetubetu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoBetubetu.Location = New System.Drawing.Point(16, 96)
        Me.rdoBetubetu.Name = "rdoBetubetu"
        Me.rdoBetubetu.Size = New System.Drawing.Size(32, 16)
        Me.rdoBetubetu.TabIndex = 1
        '
        'rdoKougo
        '
        Me.rdoKougo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoKougo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoKougo.Location = New System.Drawing.Point(16, 40)
        Me.rdoKougo.Name = "rdoKougo"
        Me.rdoKougo.Size = New System.Drawing.Size(32, 16)
        Me.rdoKougo.TabIndex = 0
        '
        'btnMakeTest
        '
        Me.btnMakeTest.BackColor = System.Drawing.Color.Transparent
        Me.btnMakeTest.BackgroundImage = CType(resources.GetObject("btnMakeTest.BackgroundImage"), System.Drawing.Image)
        Me.btnMakeTest.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMakeTest.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMakeTest.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnMakeTest.Location = New System.Drawing.Point(16, 420)
        Me.btnMakeTest.Name = "btnMakeTest"
        Me.btnMakeTest.Size = New System.Drawing.Size(111, 31)
        Me.btnMakeTest.TabIndex = 3
        Me.btnMakeTest.UseVisualStyleBackColor = False
        '
        'chkHistory
        '
        Me.chkHistory.Checked = True
        Me.chkHistory.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHistory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkHistory.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkHistory.Location = New System.Drawing.Point(144, 428)
        Me.chkHistory.Name = "chkHistory"
        Me.chkHistory.Size = New System.Drawing.Size(112, 16)
        Me.chkHistory.TabIndex = 4
        Me.chkHistory.Text = "ヒストリーに記録"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 464)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(248, 16)
        Me.ProgressBar1.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.btnMakeTest)
        Me.Panel1.Controls.Add(Me.chkHistory)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(512, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(272, 496)
        Me.Panel1.TabIndex = 6
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Lavender
        Me.btnClose.Location = New System.Drawing.Point(0, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 0)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'txtDummy
        '
        Me.txtDummy.Location = New System.Drawing.Point(512, 352)
        Me.txtDummy.Name = "txtDummy"
        Me.txtDummy.Size = New System.Drawing.Size(0, 19)
        Me.txtDummy.TabIndex = 7
        '
        'dgMakeTest
        '
        Me.dgMakeTest.AllowSorting = False
        Me.dgMakeTest.DataMember = ""
        Me.dgMakeTest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgMakeTest.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgMakeTest.Location = New System.Drawing.Point(0, 0)
        Me.dgMakeTest.Name = "dgMakeTest"
        Me.dgMakeTest.ReadOnly = True
        Me.dgMakeTest.Size = New System.Drawing.Size(512, 496)
        Me.dgMakeTest.TabIndex = 8
        '
        'frmMakeTestWiz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 496)
        Me.Controls.Add(Me.dgMakeTest)
        Me.Controls.Add(Me.txtDummy)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmMakeTestWiz"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "テスト作成画面"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pBoxFormat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.picKaitouOnly, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMondaiOnly, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBetubetu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKougo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgMakeTest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
