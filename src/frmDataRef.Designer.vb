Partial Class frmDataRef
    Inherits System.Windows.Forms.Form

    ' フォームはコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ' メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナで記しゅうすることができます。  
    ' コード エディタを使って、修正しないでください。
    Friend WithEvents btnCDROM As System.Windows.Forms.Button
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblInsert As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataRef))
        Me.btnCDROM = New System.Windows.Forms.Button
        Me.btnContinue = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblInsert = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnCDROM
        '
        Me.btnCDROM.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCDROM.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCDROM.Location = New System.Drawing.Point(24, 88)
        Me.btnCDROM.Name = "btnCDROM"
        Me.btnCDROM.Size = New System.Drawing.Size(112, 24)
        Me.btnCDROM.TabIndex = 0
        Me.btnCDROM.TabStop = False
        Me.btnCDROM.Text = "CD-ROMから参照"
        '
        'btnContinue
        '
        Me.btnContinue.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnContinue.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnContinue.Location = New System.Drawing.Point(152, 88)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(112, 24)
        Me.btnContinue.TabIndex = 1
        Me.btnContinue.TabStop = False
        Me.btnContinue.Text = "このまま続行"
        '
        'btnCancel
        '
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(280, 88)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(112, 24)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "キャンセル"
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(24, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(368, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "問題データを参照できません。"
        '
        'lblInsert
        '
        Me.lblInsert.Location = New System.Drawing.Point(24, 36)
        Me.lblInsert.Name = "lblInsert"
        Me.lblInsert.Size = New System.Drawing.Size(368, 16)
        Me.lblInsert.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(24, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(368, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "「CD-ROMから参照」をクリックしてください。"
        '
        'frmDataRef
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(418, 128)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblInsert)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.btnCDROM)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDataRef"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "エラー"
        Me.ResumeLayout(False)

    End Sub

End Class
