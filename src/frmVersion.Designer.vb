<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVersion
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblHoujin As System.Windows.Forms.Label
    Friend WithEvents lblCoution As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents picNormal As System.Windows.Forms.PictureBox
    Friend WithEvents picDemo As System.Windows.Forms.PictureBox
    Friend WithEvents lblSerial As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVersion))
        Me.picNormal = New System.Windows.Forms.PictureBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblSerial = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblHoujin = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCoution = New System.Windows.Forms.Label()
        Me.picDemo = New System.Windows.Forms.PictureBox()
        CType(Me.picNormal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.picDemo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picNormal
        '
        Me.picNormal.BackColor = System.Drawing.Color.Transparent
        Me.picNormal.Image = CType(resources.GetObject("picNormal.Image"), System.Drawing.Image)
        Me.picNormal.Location = New System.Drawing.Point(16, 16)
        Me.picNormal.Name = "picNormal"
        Me.picNormal.Size = New System.Drawing.Size(210, 93)
        Me.picNormal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picNormal.TabIndex = 0
        Me.picNormal.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(168, 340)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(232, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "全国大学入試問題データベース"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSubject
        '
        Me.lblSubject.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblSubject.Location = New System.Drawing.Point(232, 40)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Size = New System.Drawing.Size(168, 16)
        Me.lblSubject.TabIndex = 3
        Me.lblSubject.Text = "Xam20xx○○"
        Me.lblSubject.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVersion
        '
        Me.lblVersion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblVersion.Location = New System.Drawing.Point(232, 64)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(168, 16)
        Me.lblVersion.TabIndex = 4
        Me.lblVersion.Text = "Ver 1.00.0000"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCopyright
        '
        Me.lblCopyright.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCopyright.ForeColor = System.Drawing.Color.Navy
        Me.lblCopyright.Location = New System.Drawing.Point(232, 88)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(160, 40)
        Me.lblCopyright.TabIndex = 5
        Me.lblCopyright.Text = "Copyright"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblSerial)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblHoujin)
        Me.Panel1.Controls.Add(Me.lblName)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(56, 136)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(296, 64)
        Me.Panel1.TabIndex = 6
        '
        'lblSerial
        '
        Me.lblSerial.BackColor = System.Drawing.SystemColors.Control
        Me.lblSerial.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblSerial.Location = New System.Drawing.Point(68, 40)
        Me.lblSerial.Name = "lblSerial"
        Me.lblSerial.Size = New System.Drawing.Size(220, 16)
        Me.lblSerial.TabIndex = 7
        Me.lblSerial.Text = "ｼﾘｱﾙ番号"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(0, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "ｼﾘｱﾙ番号："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHoujin
        '
        Me.lblHoujin.BackColor = System.Drawing.SystemColors.Control
        Me.lblHoujin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblHoujin.Location = New System.Drawing.Point(68, 24)
        Me.lblHoujin.Name = "lblHoujin"
        Me.lblHoujin.Size = New System.Drawing.Size(220, 16)
        Me.lblHoujin.TabIndex = 3
        Me.lblHoujin.Text = "法人名"
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.SystemColors.Control
        Me.lblName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblName.Location = New System.Drawing.Point(68, 8)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(220, 16)
        Me.lblName.TabIndex = 2
        Me.lblName.Text = "Ｎａｍｅ"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(0, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "法人名："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(0, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "名前："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCoution
        '
        Me.lblCoution.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCoution.Location = New System.Drawing.Point(24, 215)
        Me.lblCoution.Name = "lblCoution"
        Me.lblCoution.Size = New System.Drawing.Size(360, 112)
        Me.lblCoution.TabIndex = 7
        Me.lblCoution.Text = "Label4"
        '
        'picDemo
        '
        Me.picDemo.BackColor = System.Drawing.Color.Transparent
        Me.picDemo.Image = CType(resources.GetObject("picDemo.Image"), System.Drawing.Image)
        Me.picDemo.Location = New System.Drawing.Point(16, 16)
        Me.picDemo.Name = "picDemo"
        Me.picDemo.Size = New System.Drawing.Size(216, 96)
        Me.picDemo.TabIndex = 8
        Me.picDemo.TabStop = False
        Me.picDemo.Visible = False
        '
        'frmVersion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(402, 372)
        Me.Controls.Add(Me.lblCoution)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblSubject)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.picNormal)
        Me.Controls.Add(Me.picDemo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVersion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "バージョン情報"
        CType(Me.picNormal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.picDemo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
