<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmToDoRegist
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkDontCare As System.Windows.Forms.CheckBox
    Friend WithEvents btnRegistNow As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMelit As System.Windows.Forms.Label
    Friend WithEvents rtxtMessage As System.Windows.Forms.RichTextBox
    Friend WithEvents lblToDoAdminMsg As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmToDoRegist))
        Me.btnOK = New System.Windows.Forms.Button
        Me.chkDontCare = New System.Windows.Forms.CheckBox
        Me.btnRegistNow = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblMelit = New System.Windows.Forms.Label
        Me.lblToDoAdminMsg = New System.Windows.Forms.Label
        Me.rtxtMessage = New System.Windows.Forms.RichTextBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(200, 379)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(96, 24)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "閉じる"
        '
        'chkDontCare
        '
        Me.chkDontCare.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDontCare.Location = New System.Drawing.Point(160, 263)
        Me.chkDontCare.Name = "chkDontCare"
        Me.chkDontCare.Size = New System.Drawing.Size(184, 16)
        Me.chkDontCare.TabIndex = 3
        Me.chkDontCare.Text = "今後このメッセージを表示しない"
        '
        'btnRegistNow
        '
        Me.btnRegistNow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRegistNow.Location = New System.Drawing.Point(144, 231)
        Me.btnRegistNow.Name = "btnRegistNow"
        Me.btnRegistNow.Size = New System.Drawing.Size(208, 24)
        Me.btnRegistNow.TabIndex = 2
        Me.btnRegistNow.Text = "キー登録を行う"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblMelit)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(16, 287)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(472, 80)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ソフトウェア登録、キー登録を行うメリット"
        '
        'lblMelit
        '
        Me.lblMelit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblMelit.Location = New System.Drawing.Point(16, 24)
        Me.lblMelit.Name = "lblMelit"
        Me.lblMelit.Size = New System.Drawing.Size(440, 48)
        Me.lblMelit.TabIndex = 0
        Me.lblMelit.Text = "Label1"
        '
        'lblToDoAdminMsg
        '
        Me.lblToDoAdminMsg.ForeColor = System.Drawing.Color.Red
        Me.lblToDoAdminMsg.Location = New System.Drawing.Point(96, 211)
        Me.lblToDoAdminMsg.Name = "lblToDoAdminMsg"
        Me.lblToDoAdminMsg.Size = New System.Drawing.Size(320, 16)
        Me.lblToDoAdminMsg.TabIndex = 1
        Me.lblToDoAdminMsg.Text = "キー登録はインストールしたユーザーアカウントで行なってください"
        Me.lblToDoAdminMsg.Visible = False
        '
        'rtxtMessage
        '
        Me.rtxtMessage.BackColor = System.Drawing.SystemColors.Control
        Me.rtxtMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtMessage.HideSelection = False
        Me.rtxtMessage.Location = New System.Drawing.Point(16, 17)
        Me.rtxtMessage.Name = "rtxtMessage"
        Me.rtxtMessage.ReadOnly = True
        Me.rtxtMessage.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtxtMessage.ShortcutsEnabled = False
        Me.rtxtMessage.Size = New System.Drawing.Size(472, 186)
        Me.rtxtMessage.TabIndex = 6
        Me.rtxtMessage.TabStop = False
        Me.rtxtMessage.Text = ""
        '
        'frmToDoRegist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 411)
        Me.Controls.Add(Me.rtxtMessage)
        Me.Controls.Add(Me.lblToDoAdminMsg)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnRegistNow)
        Me.Controls.Add(Me.chkDontCare)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmToDoRegist"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ソフトウェア登録およびキー登録のご案内"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
