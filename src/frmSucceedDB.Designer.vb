Partial Class frmSucceedDB
	Inherits System.Windows.Forms.Form

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer

	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Panel_1 As System.Windows.Forms.Panel
	Friend WithEvents btnBack As System.Windows.Forms.Button
	Friend WithEvents btnForward As System.Windows.Forms.Button
	Friend WithEvents lblSubjectName As System.Windows.Forms.Label
	Friend WithEvents GroupBox_PageBtn As System.Windows.Forms.GroupBox
	Friend WithEvents chkHistory As System.Windows.Forms.CheckBox
	Friend WithEvents Panel_2 As System.Windows.Forms.Panel
	Friend WithEvents chkMainMemo As System.Windows.Forms.CheckBox
	Friend WithEvents Panel_3 As System.Windows.Forms.Panel
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents lblFoundVer1 As System.Windows.Forms.Label
	Friend WithEvents lblFoundVer2 As System.Windows.Forms.Label
	Friend WithEvents lblFoundVer As System.Windows.Forms.Label
	Friend WithEvents chkFreeWord As System.Windows.Forms.CheckBox
	Friend WithEvents Panel_4 As System.Windows.Forms.Panel
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents lblSucceedType As System.Windows.Forms.Label
    Friend WithEvents picNormal As System.Windows.Forms.PictureBox
    Friend WithEvents picDemo As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSucceedDB))
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSubjectName = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel_2 = New System.Windows.Forms.Panel
        Me.lblSucceedType = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.chkMainMemo = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkHistory = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chkFreeWord = New System.Windows.Forms.CheckBox
        Me.Panel_1 = New System.Windows.Forms.Panel
        Me.lblFoundVer = New System.Windows.Forms.Label
        Me.lblFoundVer2 = New System.Windows.Forms.Label
        Me.lblFoundVer1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel_3 = New System.Windows.Forms.Panel
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox_PageBtn = New System.Windows.Forms.GroupBox
        Me.btnForward = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.picNormal = New System.Windows.Forms.PictureBox
        Me.Panel_4 = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.picDemo = New System.Windows.Forms.PictureBox
        Me.Panel_2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel_1.SuspendLayout()
        Me.Panel_3.SuspendLayout()
        Me.GroupBox_PageBtn.SuspendLayout()
        CType(Me.picNormal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_4.SuspendLayout()
        CType(Me.picDemo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(232, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(192, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "全国大学入試問題データベース"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSubjectName
        '
        Me.lblSubjectName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblSubjectName.Location = New System.Drawing.Point(232, 40)
        Me.lblSubjectName.Name = "lblSubjectName"
        Me.lblSubjectName.Size = New System.Drawing.Size(192, 16)
        Me.lblSubjectName.TabIndex = 2
        Me.lblSubjectName.Text = "科目名"
        Me.lblSubjectName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(232, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(192, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "データベース継承設定"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_2
        '
        Me.Panel_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_2.Controls.Add(Me.lblSucceedType)
        Me.Panel_2.Controls.Add(Me.Label5)
        Me.Panel_2.Controls.Add(Me.Label3)
        Me.Panel_2.Controls.Add(Me.Label21)
        Me.Panel_2.Controls.Add(Me.GroupBox6)
        Me.Panel_2.Controls.Add(Me.Label6)
        Me.Panel_2.Controls.Add(Me.GroupBox1)
        Me.Panel_2.Controls.Add(Me.GroupBox5)
        Me.Panel_2.Location = New System.Drawing.Point(8, 112)
        Me.Panel_2.Name = "Panel_2"
        Me.Panel_2.Size = New System.Drawing.Size(424, 240)
        Me.Panel_2.TabIndex = 5
        Me.Panel_2.Visible = False
        '
        'lblSucceedType
        '
        Me.lblSucceedType.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblSucceedType.Location = New System.Drawing.Point(144, 16)
        Me.lblSucceedType.Name = "lblSucceedType"
        Me.lblSucceedType.Size = New System.Drawing.Size(232, 16)
        Me.lblSucceedType.TabIndex = 7
        Me.lblSucceedType.Text = "( Xam20xx Ver. ---- → Xam20xx Ver. 1.0 )"
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(224, 184)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 24)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "※"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(240, 184)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(176, 32)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "チェックしない項目については、新しいデータベースに継承されません。"
        '
        'Label21
        '
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label21.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label21.Location = New System.Drawing.Point(376, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 16)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "(2/3)"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkMainMemo)
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox6.Location = New System.Drawing.Point(16, 104)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(192, 56)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "問題プレビュー"
        '
        'chkMainMemo
        '
        Me.chkMainMemo.Checked = True
        Me.chkMainMemo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMainMemo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkMainMemo.Location = New System.Drawing.Point(16, 24)
        Me.chkMainMemo.Name = "chkMainMemo"
        Me.chkMainMemo.Size = New System.Drawing.Size(168, 16)
        Me.chkMainMemo.TabIndex = 0
        Me.chkMainMemo.Text = "メモ"
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 24)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "継承項目設定"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkHistory)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(16, 168)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(192, 56)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ヒストリー"
        '
        'chkHistory
        '
        Me.chkHistory.Checked = True
        Me.chkHistory.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHistory.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkHistory.Location = New System.Drawing.Point(16, 24)
        Me.chkHistory.Name = "chkHistory"
        Me.chkHistory.Size = New System.Drawing.Size(168, 16)
        Me.chkHistory.TabIndex = 0
        Me.chkHistory.Text = "テスト作成履歴"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkFreeWord)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(16, 40)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(192, 56)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "検索"
        '
        'chkFreeWord
        '
        Me.chkFreeWord.Checked = True
        Me.chkFreeWord.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFreeWord.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkFreeWord.Location = New System.Drawing.Point(16, 24)
        Me.chkFreeWord.Name = "chkFreeWord"
        Me.chkFreeWord.Size = New System.Drawing.Size(168, 16)
        Me.chkFreeWord.TabIndex = 0
        Me.chkFreeWord.Text = "全文検索使用ワード履歴"
        '
        'Panel_1
        '
        Me.Panel_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_1.Controls.Add(Me.lblFoundVer)
        Me.Panel_1.Controls.Add(Me.lblFoundVer2)
        Me.Panel_1.Controls.Add(Me.lblFoundVer1)
        Me.Panel_1.Controls.Add(Me.Label7)
        Me.Panel_1.Controls.Add(Me.Label20)
        Me.Panel_1.Controls.Add(Me.Label11)
        Me.Panel_1.Controls.Add(Me.Label9)
        Me.Panel_1.Controls.Add(Me.Label8)
        Me.Panel_1.Location = New System.Drawing.Point(8, 112)
        Me.Panel_1.Name = "Panel_1"
        Me.Panel_1.Size = New System.Drawing.Size(424, 240)
        Me.Panel_1.TabIndex = 4
        Me.Panel_1.Visible = False
        '
        'lblFoundVer
        '
        Me.lblFoundVer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblFoundVer.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFoundVer.Location = New System.Drawing.Point(40, 64)
        Me.lblFoundVer.Name = "lblFoundVer"
        Me.lblFoundVer.Size = New System.Drawing.Size(120, 16)
        Me.lblFoundVer.TabIndex = 7
        Me.lblFoundVer.Text = "Xam20xx Ver. ----"
        '
        'lblFoundVer2
        '
        Me.lblFoundVer2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblFoundVer2.Location = New System.Drawing.Point(164, 64)
        Me.lblFoundVer2.Name = "lblFoundVer2"
        Me.lblFoundVer2.Size = New System.Drawing.Size(8, 16)
        Me.lblFoundVer2.TabIndex = 6
        Me.lblFoundVer2.Text = "]"
        '
        'lblFoundVer1
        '
        Me.lblFoundVer1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblFoundVer1.Location = New System.Drawing.Point(24, 64)
        Me.lblFoundVer1.Name = "lblFoundVer1"
        Me.lblFoundVer1.Size = New System.Drawing.Size(8, 16)
        Me.lblFoundVer1.TabIndex = 5
        Me.lblFoundVer1.Text = "["
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(24, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(376, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "古いバージョンのデータベースが見つかりました。"
        '
        'Label20
        '
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label20.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label20.Location = New System.Drawing.Point(376, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(32, 16)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "(1/3)"
        '
        'Label11
        '
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label11.Location = New System.Drawing.Point(24, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(288, 16)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "次へのボタンをクリックしてください。"
        '
        'Label9
        '
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Location = New System.Drawing.Point(24, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(376, 16)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "古いデータベースの内容を新しいデータベースに継承することができます。"
        '
        'Label8
        '
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(200, 24)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "データベース継承設定"
        '
        'Panel_3
        '
        Me.Panel_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_3.Controls.Add(Me.Label22)
        Me.Panel_3.Controls.Add(Me.Label17)
        Me.Panel_3.Controls.Add(Me.Label12)
        Me.Panel_3.Controls.Add(Me.Label15)
        Me.Panel_3.Controls.Add(Me.Label16)
        Me.Panel_3.Location = New System.Drawing.Point(8, 112)
        Me.Panel_3.Name = "Panel_3"
        Me.Panel_3.Size = New System.Drawing.Size(424, 240)
        Me.Panel_3.TabIndex = 6
        Me.Panel_3.Visible = False
        '
        'Label22
        '
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label22.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label22.Location = New System.Drawing.Point(376, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(32, 16)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "(3/3)"
        '
        'Label17
        '
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label17.Location = New System.Drawing.Point(24, 120)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(288, 16)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "設定をやり直す場合は[戻る]をクリックしてください。"
        '
        'Label12
        '
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label12.Location = New System.Drawing.Point(24, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(288, 16)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "後から設定を変更することはできません。"
        '
        'Label15
        '
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label15.Location = New System.Drawing.Point(24, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(288, 16)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "ここまでの設定でよろしければ[完了]をクリックしてください。"
        '
        'Label16
        '
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(8, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 24)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "設定終了"
        '
        'GroupBox_PageBtn
        '
        Me.GroupBox_PageBtn.Controls.Add(Me.btnForward)
        Me.GroupBox_PageBtn.Controls.Add(Me.btnBack)
        Me.GroupBox_PageBtn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox_PageBtn.Location = New System.Drawing.Point(264, 360)
        Me.GroupBox_PageBtn.Name = "GroupBox_PageBtn"
        Me.GroupBox_PageBtn.Size = New System.Drawing.Size(168, 48)
        Me.GroupBox_PageBtn.TabIndex = 7
        Me.GroupBox_PageBtn.TabStop = False
        '
        'btnForward
        '
        Me.btnForward.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnForward.Location = New System.Drawing.Point(96, 16)
        Me.btnForward.Name = "btnForward"
        Me.btnForward.Size = New System.Drawing.Size(56, 24)
        Me.btnForward.TabIndex = 1
        Me.btnForward.Text = "次へ"
        '
        'btnBack
        '
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBack.Location = New System.Drawing.Point(16, 16)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(56, 24)
        Me.btnBack.TabIndex = 0
        Me.btnBack.Text = "戻る"
        '
        'picNormal
        '
        Me.picNormal.BackColor = System.Drawing.Color.Transparent
        Me.picNormal.Image = CType(resources.GetObject("picNormal.Image"), System.Drawing.Image)
        Me.picNormal.Location = New System.Drawing.Point(8, 8)
        Me.picNormal.Name = "picNormal"
        Me.picNormal.Size = New System.Drawing.Size(210, 93)
        Me.picNormal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picNormal.TabIndex = 11
        Me.picNormal.TabStop = False
        '
        'Panel_4
        '
        Me.Panel_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_4.Controls.Add(Me.Label19)
        Me.Panel_4.Controls.Add(Me.Label23)
        Me.Panel_4.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Panel_4.Location = New System.Drawing.Point(8, 112)
        Me.Panel_4.Name = "Panel_4"
        Me.Panel_4.Size = New System.Drawing.Size(424, 240)
        Me.Panel_4.TabIndex = 12
        Me.Panel_4.Visible = False
        '
        'Label19
        '
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label19.Location = New System.Drawing.Point(32, 120)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(360, 16)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "しばらくお待ちください。"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label23
        '
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(8, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(256, 24)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "データベース更新中"
        '
        'picDemo
        '
        Me.picDemo.BackColor = System.Drawing.Color.Transparent
        Me.picDemo.Image = CType(resources.GetObject("picDemo.Image"), System.Drawing.Image)
        Me.picDemo.Location = New System.Drawing.Point(8, 8)
        Me.picDemo.Name = "picDemo"
        Me.picDemo.Size = New System.Drawing.Size(216, 96)
        Me.picDemo.TabIndex = 13
        Me.picDemo.TabStop = False
        Me.picDemo.Visible = False
        '
        'frmSucceedDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(438, 420)
        Me.Controls.Add(Me.picNormal)
        Me.Controls.Add(Me.GroupBox_PageBtn)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblSubjectName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picDemo)
        Me.Controls.Add(Me.Panel_1)
        Me.Controls.Add(Me.Panel_2)
        Me.Controls.Add(Me.Panel_4)
        Me.Controls.Add(Me.Panel_3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSucceedDB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "データベース継承設定"
        Me.Panel_2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.Panel_1.ResumeLayout(False)
        Me.Panel_3.ResumeLayout(False)
        Me.GroupBox_PageBtn.ResumeLayout(False)
        CType(Me.picNormal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_4.ResumeLayout(False)
        CType(Me.picDemo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
