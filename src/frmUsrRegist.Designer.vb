<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsrRegist
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtKey_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtKey_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtKey_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtKey_4 As System.Windows.Forms.TextBox
    Friend WithEvents lblMessage_1 As System.Windows.Forms.Label
    Friend WithEvents btnCan As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents txtSerial_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSerial_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSerial_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSerial_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUsrRegist))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtKey_1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtKey_2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtKey_3 = New System.Windows.Forms.TextBox
        Me.txtKey_4 = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblMessage_1 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCan = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.txtSerial_4 = New System.Windows.Forms.TextBox
        Me.txtSerial_3 = New System.Windows.Forms.TextBox
        Me.txtSerial_2 = New System.Windows.Forms.TextBox
        Me.txtSerial_1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(20, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "シリアルNo. ："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(20, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "キー ："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtKey_1
        '
        Me.txtKey_1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKey_1.Location = New System.Drawing.Point(96, 152)
        Me.txtKey_1.MaxLength = 4
        Me.txtKey_1.Name = "txtKey_1"
        Me.txtKey_1.Size = New System.Drawing.Size(48, 19)
        Me.txtKey_1.TabIndex = 11
        Me.txtKey_1.Text = "WWWW"
        Me.txtKey_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(150, 155)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "-"
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(214, 155)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "-"
        '
        'txtKey_2
        '
        Me.txtKey_2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKey_2.Location = New System.Drawing.Point(160, 152)
        Me.txtKey_2.MaxLength = 4
        Me.txtKey_2.Name = "txtKey_2"
        Me.txtKey_2.Size = New System.Drawing.Size(48, 19)
        Me.txtKey_2.TabIndex = 13
        Me.txtKey_2.Text = "WWWW"
        Me.txtKey_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(278, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "-"
        '
        'txtKey_3
        '
        Me.txtKey_3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKey_3.Location = New System.Drawing.Point(224, 152)
        Me.txtKey_3.MaxLength = 4
        Me.txtKey_3.Name = "txtKey_3"
        Me.txtKey_3.Size = New System.Drawing.Size(48, 19)
        Me.txtKey_3.TabIndex = 15
        Me.txtKey_3.Text = "WWWW"
        Me.txtKey_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtKey_4
        '
        Me.txtKey_4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKey_4.Location = New System.Drawing.Point(288, 152)
        Me.txtKey_4.MaxLength = 4
        Me.txtKey_4.Name = "txtKey_4"
        Me.txtKey_4.Size = New System.Drawing.Size(48, 19)
        Me.txtKey_4.TabIndex = 17
        Me.txtKey_4.Text = "WWWW"
        Me.txtKey_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(210, 93)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'lblMessage_1
        '
        Me.lblMessage_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblMessage_1.Location = New System.Drawing.Point(224, 56)
        Me.lblMessage_1.Name = "lblMessage_1"
        Me.lblMessage_1.Size = New System.Drawing.Size(184, 16)
        Me.lblMessage_1.TabIndex = 0
        Me.lblMessage_1.Text = "キーを入力してください。"
        Me.lblMessage_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(240, 192)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 18
        Me.btnOK.Text = "ＯＫ"
        '
        'btnCan
        '
        Me.btnCan.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCan.Location = New System.Drawing.Point(328, 192)
        Me.btnCan.Name = "btnCan"
        Me.btnCan.Size = New System.Drawing.Size(75, 23)
        Me.btnCan.TabIndex = 19
        Me.btnCan.Text = "キャンセル"
        '
        'lblStatus
        '
        Me.lblStatus.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblStatus.Location = New System.Drawing.Point(232, 88)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(88, 16)
        Me.lblStatus.TabIndex = 1
        Me.lblStatus.Text = "Label6"
        '
        'txtSerial_4
        '
        Me.txtSerial_4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSerial_4.Location = New System.Drawing.Point(288, 125)
        Me.txtSerial_4.MaxLength = 4
        Me.txtSerial_4.Name = "txtSerial_4"
        Me.txtSerial_4.Size = New System.Drawing.Size(48, 19)
        Me.txtSerial_4.TabIndex = 9
        Me.txtSerial_4.Text = "WWWW"
        Me.txtSerial_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSerial_3
        '
        Me.txtSerial_3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSerial_3.Location = New System.Drawing.Point(224, 125)
        Me.txtSerial_3.MaxLength = 4
        Me.txtSerial_3.Name = "txtSerial_3"
        Me.txtSerial_3.Size = New System.Drawing.Size(48, 19)
        Me.txtSerial_3.TabIndex = 7
        Me.txtSerial_3.Text = "WWWW"
        Me.txtSerial_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSerial_2
        '
        Me.txtSerial_2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSerial_2.Location = New System.Drawing.Point(160, 125)
        Me.txtSerial_2.MaxLength = 4
        Me.txtSerial_2.Name = "txtSerial_2"
        Me.txtSerial_2.Size = New System.Drawing.Size(48, 19)
        Me.txtSerial_2.TabIndex = 5
        Me.txtSerial_2.Text = "WWWW"
        Me.txtSerial_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSerial_1
        '
        Me.txtSerial_1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSerial_1.Location = New System.Drawing.Point(96, 125)
        Me.txtSerial_1.MaxLength = 4
        Me.txtSerial_1.Name = "txtSerial_1"
        Me.txtSerial_1.Size = New System.Drawing.Size(48, 19)
        Me.txtSerial_1.TabIndex = 3
        Me.txtSerial_1.Text = "WWWW"
        Me.txtSerial_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(278, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "-"
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(214, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "-"
        '
        'Label8
        '
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Location = New System.Drawing.Point(150, 128)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 16)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "-"
        '
        'frmUsrRegist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(416, 229)
        Me.Controls.Add(Me.txtSerial_4)
        Me.Controls.Add(Me.txtSerial_3)
        Me.Controls.Add(Me.txtSerial_2)
        Me.Controls.Add(Me.txtSerial_1)
        Me.Controls.Add(Me.txtKey_4)
        Me.Controls.Add(Me.txtKey_3)
        Me.Controls.Add(Me.txtKey_2)
        Me.Controls.Add(Me.txtKey_1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnCan)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblMessage_1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUsrRegist"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "キー登録"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
