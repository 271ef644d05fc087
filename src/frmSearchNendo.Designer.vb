<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchNendo
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHint As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnConfigNow As System.Windows.Forms.Button
    Friend WithEvents chkDontCare As System.Windows.Forms.CheckBox
    'メモ: 以下のプロシージャは windows フォーム デザイナーで必要です。
    'windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchNendo))
        Me.lblMessage = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblHint = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnConfigNow = New System.Windows.Forms.Button
        Me.chkDontCare = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblMessage.Location = New System.Drawing.Point(16, 16)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(416, 206)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = resources.GetString("lblMessage.Text")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblHint)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(17, 281)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(416, 80)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "データ参照について"
        '
        'lblHint
        '
        Me.lblHint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblHint.Location = New System.Drawing.Point(16, 24)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Size = New System.Drawing.Size(384, 48)
        Me.lblHint.TabIndex = 0
        Me.lblHint.Text = "Label1"
        '
        'btnOK
        '
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(177, 369)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(96, 24)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "閉じる"
        '
        'btnConfigNow
        '
        Me.btnConfigNow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnConfigNow.Location = New System.Drawing.Point(121, 225)
        Me.btnConfigNow.Name = "btnConfigNow"
        Me.btnConfigNow.Size = New System.Drawing.Size(208, 24)
        Me.btnConfigNow.TabIndex = 1
        Me.btnConfigNow.Text = "データ参照、検索の設定を変更する"
        '
        'chkDontCare
        '
        Me.chkDontCare.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDontCare.Location = New System.Drawing.Point(137, 257)
        Me.chkDontCare.Name = "chkDontCare"
        Me.chkDontCare.Size = New System.Drawing.Size(184, 16)
        Me.chkDontCare.TabIndex = 2
        Me.chkDontCare.Text = "今後このメッセージを表示しない"
        '
        'frmSearchNendo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 401)
        Me.Controls.Add(Me.chkDontCare)
        Me.Controls.Add(Me.btnConfigNow)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearchNendo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "データ参照、検索の設定状況"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
