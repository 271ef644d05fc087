<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlertWebUpdate2
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlertWebUpdate2))
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnRegistInfo = New System.Windows.Forms.Button
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lblToDoAdminMsg = New System.Windows.Forms.Label
        Me.btnRegistNow = New System.Windows.Forms.Button
        Me.chkDontCare = New System.Windows.Forms.CheckBox
        Me.lblDontCare = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(138, 198)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(296, 24)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "保留にしてXamを起動する"
        '
        'btnRegistInfo
        '
        Me.btnRegistInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRegistInfo.Location = New System.Drawing.Point(138, 104)
        Me.btnRegistInfo.Name = "btnRegistInfo"
        Me.btnRegistInfo.Size = New System.Drawing.Size(296, 24)
        Me.btnRegistInfo.TabIndex = 4
        Me.btnRegistInfo.Text = "キー登録のご案内 （製品キーをお持ちでない方）"
        '
        'lblMessage
        '
        Me.lblMessage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblMessage.Location = New System.Drawing.Point(16, 16)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(547, 61)
        Me.lblMessage.TabIndex = 3
        Me.lblMessage.Text = "Label1"
        '
        'lblToDoAdminMsg
        '
        Me.lblToDoAdminMsg.ForeColor = System.Drawing.Color.Red
        Me.lblToDoAdminMsg.Location = New System.Drawing.Point(126, 132)
        Me.lblToDoAdminMsg.Name = "lblToDoAdminMsg"
        Me.lblToDoAdminMsg.Size = New System.Drawing.Size(320, 16)
        Me.lblToDoAdminMsg.TabIndex = 6
        Me.lblToDoAdminMsg.Text = "キー登録はインストールしたユーザーアカウントで行なってください"
        Me.lblToDoAdminMsg.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblToDoAdminMsg.Visible = False
        '
        'btnRegistNow
        '
        Me.btnRegistNow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRegistNow.Location = New System.Drawing.Point(138, 151)
        Me.btnRegistNow.Name = "btnRegistNow"
        Me.btnRegistNow.Size = New System.Drawing.Size(296, 24)
        Me.btnRegistNow.TabIndex = 7
        Me.btnRegistNow.Text = "キー登録を行う （製品キーをお持ちの方）"
        '
        'chkDontCare
        '
        Me.chkDontCare.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDontCare.Location = New System.Drawing.Point(203, 239)
        Me.chkDontCare.Name = "chkDontCare"
        Me.chkDontCare.Size = New System.Drawing.Size(184, 16)
        Me.chkDontCare.TabIndex = 8
        Me.chkDontCare.Text = "今後このメッセージを表示しない"
        '
        'lblDontCare
        '
        Me.lblDontCare.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblDontCare.ForeColor = System.Drawing.Color.Black
        Me.lblDontCare.Location = New System.Drawing.Point(205, 259)
        Me.lblDontCare.Name = "lblDontCare"
        Me.lblDontCare.Size = New System.Drawing.Size(259, 33)
        Me.lblDontCare.TabIndex = 9
        Me.lblDontCare.Text = "※後からキー登録をすることも可能です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 メニューの「ツール」→「キー登録」を選んで" & _
            "ください。"
        '
        'frmAlertWebUpdate2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(575, 302)
        Me.Controls.Add(Me.lblDontCare)
        Me.Controls.Add(Me.lblToDoAdminMsg)
        Me.Controls.Add(Me.btnRegistNow)
        Me.Controls.Add(Me.chkDontCare)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnRegistInfo)
        Me.Controls.Add(Me.lblMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAlertWebUpdate2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WEBアップデートのご利用について"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnRegistInfo As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblToDoAdminMsg As System.Windows.Forms.Label
    Friend WithEvents btnRegistNow As System.Windows.Forms.Button
    Friend WithEvents chkDontCare As System.Windows.Forms.CheckBox
    Friend WithEvents lblDontCare As System.Windows.Forms.Label
End Class
