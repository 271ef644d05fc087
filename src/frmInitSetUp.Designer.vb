Partial Class frmInitSetUp
	Inherits System.Windows.Forms.Form

	'Form は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Friend WithEvents lblTitle As System.Windows.Forms.Label
	Friend WithEvents lblMessage As System.Windows.Forms.Label
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Panel_4 As System.Windows.Forms.Panel
	Friend WithEvents Panel_3 As System.Windows.Forms.Panel
	Friend WithEvents Panel_2 As System.Windows.Forms.Panel
	Friend WithEvents Panel_1 As System.Windows.Forms.Panel
	Friend WithEvents btnBack As System.Windows.Forms.Button
	Friend WithEvents btnForward As System.Windows.Forms.Button
	Friend WithEvents lblSubjectName As System.Windows.Forms.Label
	Friend WithEvents rdoPreDspOFF As System.Windows.Forms.RadioButton
	Friend WithEvents rdoPreDspON As System.Windows.Forms.RadioButton
	Friend WithEvents chk2001 As System.Windows.Forms.CheckBox
	Friend WithEvents chk2002 As System.Windows.Forms.CheckBox
	Friend WithEvents chk2003 As System.Windows.Forms.CheckBox
	Friend WithEvents chk2004 As System.Windows.Forms.CheckBox
	Friend WithEvents chkHistory As System.Windows.Forms.CheckBox
	Friend WithEvents chkOPutBikou As System.Windows.Forms.CheckBox
	Friend WithEvents chkOPutBunrui As System.Windows.Forms.CheckBox
	Friend WithEvents chkOPutJoken As System.Windows.Forms.CheckBox
	Friend WithEvents chkOPutMemo As System.Windows.Forms.CheckBox
	Friend WithEvents chkOPutNittei As System.Windows.Forms.CheckBox
	Friend WithEvents chkOPutNendo As System.Windows.Forms.CheckBox
	Friend WithEvents chkOPutFileNo As System.Windows.Forms.CheckBox
	Friend WithEvents lboxSelectFormat As System.Windows.Forms.ListBox
	Friend WithEvents rdoIchitaro As System.Windows.Forms.RadioButton
	Friend WithEvents rdoWord As System.Windows.Forms.RadioButton
    Friend WithEvents chk2000 As System.Windows.Forms.CheckBox
	Friend WithEvents chk2005 As System.Windows.Forms.CheckBox
	Friend WithEvents rchJunjoSample As System.Windows.Forms.RichTextBox
	Friend WithEvents picKaitouOnly As System.Windows.Forms.PictureBox
	Friend WithEvents picMondaiOnly As System.Windows.Forms.PictureBox
	Friend WithEvents picBetubetu As System.Windows.Forms.PictureBox
	Friend WithEvents picKougo As System.Windows.Forms.PictureBox
	Friend WithEvents rdoKaitouOnly As System.Windows.Forms.RadioButton
	Friend WithEvents rdoMondaiOnly As System.Windows.Forms.RadioButton
	Friend WithEvents rdoBetubetu As System.Windows.Forms.RadioButton
	Friend WithEvents rdoKougo As System.Windows.Forms.RadioButton
	Friend WithEvents chk2006 As System.Windows.Forms.CheckBox
	Friend WithEvents Panel_6 As System.Windows.Forms.Panel
	Friend WithEvents Panel_5 As System.Windows.Forms.Panel
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label26 As System.Windows.Forms.Label
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents rdoUpdateMonth As System.Windows.Forms.RadioButton
	Friend WithEvents rdoUpdateWeek As System.Windows.Forms.RadioButton
	Friend WithEvents rdoUpdateManual As System.Windows.Forms.RadioButton
	Friend WithEvents rdoUpdateAuto As System.Windows.Forms.RadioButton
	Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents chkUpdateFileTXT0 As System.Windows.Forms.CheckBox
	Friend WithEvents chkUpdateFileTXT As System.Windows.Forms.CheckBox
	Friend WithEvents chkUpdateFilePDF As System.Windows.Forms.CheckBox
	Friend WithEvents chkUpdateFileIchitaro As System.Windows.Forms.CheckBox
	Friend WithEvents chkUpdateFileWord As System.Windows.Forms.CheckBox
	Friend WithEvents rdoUpdateFileManual As System.Windows.Forms.RadioButton
	Friend WithEvents rdoUpdateFileParts As System.Windows.Forms.RadioButton
	Friend WithEvents rdoUpdateFileAll As System.Windows.Forms.RadioButton
	Friend WithEvents rdoUpdateDay As System.Windows.Forms.RadioButton
	Friend WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents chk2007 As System.Windows.Forms.CheckBox
	Friend WithEvents picNormal As System.Windows.Forms.PictureBox
	Friend WithEvents picDemo As System.Windows.Forms.PictureBox
	Friend WithEvents chk2008 As System.Windows.Forms.CheckBox
	Friend WithEvents chk2010 As System.Windows.Forms.CheckBox
	Friend WithEvents gboxProxy As System.Windows.Forms.GroupBox
    Friend WithEvents nudProxyPort As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents Label24 As System.Windows.Forms.Label
        Friend WithEvents txtProxyURL As System.Windows.Forms.TextBox
	Friend WithEvents chkUseProxy As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
	Friend WithEvents Label27 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents rdoTargetNotAll As System.Windows.Forms.RadioButton
	Friend WithEvents rdoTargetAll As System.Windows.Forms.RadioButton
    Friend WithEvents chk2011 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2012 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2009 As System.Windows.Forms.CheckBox
    'メモ : 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInitSetUp))
        Me.picNormal = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblSubjectName = New System.Windows.Forms.Label
        Me.lblMessage = New System.Windows.Forms.Label
        Me.Panel_4 = New System.Windows.Forms.Panel
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.rdoPreDspOFF = New System.Windows.Forms.RadioButton
        Me.rdoPreDspON = New System.Windows.Forms.RadioButton
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.chk2012 = New System.Windows.Forms.CheckBox
        Me.chk2011 = New System.Windows.Forms.CheckBox
        Me.chk2010 = New System.Windows.Forms.CheckBox
        Me.chk2009 = New System.Windows.Forms.CheckBox
        Me.chk2008 = New System.Windows.Forms.CheckBox
        Me.chk2007 = New System.Windows.Forms.CheckBox
        Me.chk2006 = New System.Windows.Forms.CheckBox
        Me.chk2005 = New System.Windows.Forms.CheckBox
        Me.chk2000 = New System.Windows.Forms.CheckBox
        Me.chk2001 = New System.Windows.Forms.CheckBox
        Me.chk2002 = New System.Windows.Forms.CheckBox
        Me.chk2003 = New System.Windows.Forms.CheckBox
        Me.chk2004 = New System.Windows.Forms.CheckBox
        Me.Panel_3 = New System.Windows.Forms.Panel
        Me.Label21 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkHistory = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.chkOPutBikou = New System.Windows.Forms.CheckBox
        Me.chkOPutBunrui = New System.Windows.Forms.CheckBox
        Me.chkOPutJoken = New System.Windows.Forms.CheckBox
        Me.chkOPutMemo = New System.Windows.Forms.CheckBox
        Me.chkOPutNittei = New System.Windows.Forms.CheckBox
        Me.chkOPutNendo = New System.Windows.Forms.CheckBox
        Me.chkOPutFileNo = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.rchJunjoSample = New System.Windows.Forms.RichTextBox
        Me.picKaitouOnly = New System.Windows.Forms.PictureBox
        Me.picMondaiOnly = New System.Windows.Forms.PictureBox
        Me.picBetubetu = New System.Windows.Forms.PictureBox
        Me.picKougo = New System.Windows.Forms.PictureBox
        Me.rdoKaitouOnly = New System.Windows.Forms.RadioButton
        Me.rdoMondaiOnly = New System.Windows.Forms.RadioButton
        Me.rdoBetubetu = New System.Windows.Forms.RadioButton
        Me.rdoKougo = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel_2 = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lboxSelectFormat = New System.Windows.Forms.ListBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.rdoIchitaro = New System.Windows.Forms.RadioButton
        Me.rdoWord = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel_1 = New System.Windows.Forms.Panel
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel_6 = New System.Windows.Forms.Panel
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnForward = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.Panel_5 = New System.Windows.Forms.Panel
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.rdoTargetNotAll = New System.Windows.Forms.RadioButton
        Me.rdoTargetAll = New System.Windows.Forms.RadioButton
        Me.gboxProxy = New System.Windows.Forms.GroupBox
        Me.nudProxyPort = New System.Windows.Forms.NumericUpDown
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtProxyURL = New System.Windows.Forms.TextBox
        Me.chkUseProxy = New System.Windows.Forms.CheckBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.chkUpdateFileTXT0 = New System.Windows.Forms.CheckBox
        Me.chkUpdateFileTXT = New System.Windows.Forms.CheckBox
        Me.chkUpdateFilePDF = New System.Windows.Forms.CheckBox
        Me.chkUpdateFileIchitaro = New System.Windows.Forms.CheckBox
        Me.chkUpdateFileWord = New System.Windows.Forms.CheckBox
        Me.rdoUpdateFileManual = New System.Windows.Forms.RadioButton
        Me.rdoUpdateFileParts = New System.Windows.Forms.RadioButton
        Me.rdoUpdateFileAll = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rdoUpdateMonth = New System.Windows.Forms.RadioButton
        Me.rdoUpdateWeek = New System.Windows.Forms.RadioButton
        Me.rdoUpdateDay = New System.Windows.Forms.RadioButton
        Me.rdoUpdateManual = New System.Windows.Forms.RadioButton
        Me.rdoUpdateAuto = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.picDemo = New System.Windows.Forms.PictureBox
        CType(Me.picNormal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Panel_3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.picKaitouOnly, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMondaiOnly, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBetubetu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKougo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.Panel_1.SuspendLayout()
        Me.Panel_6.SuspendLayout()
        Me.Panel_5.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.gboxProxy.SuspendLayout()
        CType(Me.nudProxyPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picDemo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picNormal
        '
        Me.picNormal.BackColor = System.Drawing.Color.Transparent
        Me.picNormal.Image = CType(resources.GetObject("picNormal.Image"), System.Drawing.Image)
        Me.picNormal.Location = New System.Drawing.Point(8, 8)
        Me.picNormal.Name = "picNormal"
        Me.picNormal.Size = New System.Drawing.Size(210, 93)
        Me.picNormal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picNormal.TabIndex = 0
        Me.picNormal.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblTitle.Location = New System.Drawing.Point(251, 13)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(210, 16)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "全国大学入試問題データベース"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSubjectName
        '
        Me.lblSubjectName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblSubjectName.Location = New System.Drawing.Point(251, 44)
        Me.lblSubjectName.Name = "lblSubjectName"
        Me.lblSubjectName.Size = New System.Drawing.Size(210, 16)
        Me.lblSubjectName.TabIndex = 2
        Me.lblSubjectName.Text = "科目名"
        Me.lblSubjectName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMessage
        '
        Me.lblMessage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblMessage.Location = New System.Drawing.Point(251, 68)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(210, 16)
        Me.lblMessage.TabIndex = 3
        Me.lblMessage.Text = "初期設定"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_4
        '
        Me.Panel_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_4.Controls.Add(Me.Label18)
        Me.Panel_4.Controls.Add(Me.Label5)
        Me.Panel_4.Controls.Add(Me.Label14)
        Me.Panel_4.Controls.Add(Me.GroupBox8)
        Me.Panel_4.Controls.Add(Me.Label13)
        Me.Panel_4.Controls.Add(Me.GroupBox7)
        Me.Panel_4.Location = New System.Drawing.Point(8, 112)
        Me.Panel_4.Name = "Panel_4"
        Me.Panel_4.Size = New System.Drawing.Size(453, 471)
        Me.Panel_4.TabIndex = 7
        Me.Panel_4.Visible = False
        '
        'Label18
        '
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label18.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label18.Location = New System.Drawing.Point(400, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 16)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "(4/6)"
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 24)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "検索設定"
        '
        'Label14
        '
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(218, 110)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(208, 24)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "年度が少ない方が検索が速くなります。"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.rdoPreDspOFF)
        Me.GroupBox8.Controls.Add(Me.rdoPreDspON)
        Me.GroupBox8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox8.Location = New System.Drawing.Point(218, 158)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(208, 80)
        Me.GroupBox8.TabIndex = 4
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "簡易問題表示 , 全文検索"
        '
        'rdoPreDspOFF
        '
        Me.rdoPreDspOFF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoPreDspOFF.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoPreDspOFF.Location = New System.Drawing.Point(20, 48)
        Me.rdoPreDspOFF.Name = "rdoPreDspOFF"
        Me.rdoPreDspOFF.Size = New System.Drawing.Size(116, 16)
        Me.rdoPreDspOFF.TabIndex = 1
        Me.rdoPreDspOFF.Text = "無効"
        '
        'rdoPreDspON
        '
        Me.rdoPreDspON.Checked = True
        Me.rdoPreDspON.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoPreDspON.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoPreDspON.Location = New System.Drawing.Point(20, 24)
        Me.rdoPreDspON.Name = "rdoPreDspON"
        Me.rdoPreDspON.Size = New System.Drawing.Size(116, 16)
        Me.rdoPreDspON.TabIndex = 0
        Me.rdoPreDspON.TabStop = True
        Me.rdoPreDspON.Text = "有効(標準)"
        '
        'Label13
        '
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(218, 62)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(208, 40)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "起動時に検索リストに表示される年度を指定できます。"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chk2012)
        Me.GroupBox7.Controls.Add(Me.chk2011)
        Me.GroupBox7.Controls.Add(Me.chk2010)
        Me.GroupBox7.Controls.Add(Me.chk2009)
        Me.GroupBox7.Controls.Add(Me.chk2008)
        Me.GroupBox7.Controls.Add(Me.chk2007)
        Me.GroupBox7.Controls.Add(Me.chk2006)
        Me.GroupBox7.Controls.Add(Me.chk2005)
        Me.GroupBox7.Controls.Add(Me.chk2000)
        Me.GroupBox7.Controls.Add(Me.chk2001)
        Me.GroupBox7.Controls.Add(Me.chk2002)
        Me.GroupBox7.Controls.Add(Me.chk2003)
        Me.GroupBox7.Controls.Add(Me.chk2004)
        Me.GroupBox7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox7.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(192, 345)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "対象とする年度"
        '
        'chk2012
        '
        Me.chk2012.Checked = True
        Me.chk2012.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk2012.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk2012.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2012.Location = New System.Drawing.Point(14, 24)
        Me.chk2012.Name = "chk2012"
        Me.chk2012.Size = New System.Drawing.Size(152, 16)
        Me.chk2012.TabIndex = 0
        Me.chk2012.Text = "2012年度(平成24年度)"
        '
        'chk2011
        '
        Me.chk2011.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk2011.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2011.Location = New System.Drawing.Point(14, 48)
        Me.chk2011.Name = "chk2011"
        Me.chk2011.Size = New System.Drawing.Size(152, 16)
        Me.chk2011.TabIndex = 1
        Me.chk2011.Text = "2011年度(平成23年度)"
        '
        'chk2010
        '
        Me.chk2010.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk2010.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2010.Location = New System.Drawing.Point(14, 72)
        Me.chk2010.Name = "chk2010"
        Me.chk2010.Size = New System.Drawing.Size(152, 16)
        Me.chk2010.TabIndex = 2
        Me.chk2010.Text = "2010年度(平成22年度)"
        '
        'chk2009
        '
        Me.chk2009.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk2009.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2009.Location = New System.Drawing.Point(14, 96)
        Me.chk2009.Name = "chk2009"
        Me.chk2009.Size = New System.Drawing.Size(152, 16)
        Me.chk2009.TabIndex = 3
        Me.chk2009.Text = "2009年度(平成21年度)"
        '
        'chk2008
        '
        Me.chk2008.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk2008.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2008.Location = New System.Drawing.Point(14, 120)
        Me.chk2008.Name = "chk2008"
        Me.chk2008.Size = New System.Drawing.Size(152, 16)
        Me.chk2008.TabIndex = 4
        Me.chk2008.Text = "2008年度(平成20年度)"
        '
        'chk2007
        '
        Me.chk2007.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk2007.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2007.Location = New System.Drawing.Point(14, 144)
        Me.chk2007.Name = "chk2007"
        Me.chk2007.Size = New System.Drawing.Size(152, 16)
        Me.chk2007.TabIndex = 5
        Me.chk2007.Text = "2007年度(平成19年度)"
        '
        'chk2006
        '
        Me.chk2006.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk2006.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2006.Location = New System.Drawing.Point(14, 168)
        Me.chk2006.Name = "chk2006"
        Me.chk2006.Size = New System.Drawing.Size(152, 16)
        Me.chk2006.TabIndex = 6
        Me.chk2006.Text = "2006年度(平成18年度)"
        '
        'chk2005
        '
        Me.chk2005.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk2005.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2005.Location = New System.Drawing.Point(14, 192)
        Me.chk2005.Name = "chk2005"
        Me.chk2005.Size = New System.Drawing.Size(152, 16)
        Me.chk2005.TabIndex = 7
        Me.chk2005.Text = "2005年度(平成17年度)"
        '
        'chk2000
        '
        Me.chk2000.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk2000.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2000.Location = New System.Drawing.Point(14, 312)
        Me.chk2000.Name = "chk2000"
        Me.chk2000.Size = New System.Drawing.Size(152, 16)
        Me.chk2000.TabIndex = 12
        Me.chk2000.Text = "2000年度(平成12年度)"
        '
        'chk2001
        '
        Me.chk2001.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk2001.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2001.Location = New System.Drawing.Point(14, 288)
        Me.chk2001.Name = "chk2001"
        Me.chk2001.Size = New System.Drawing.Size(152, 16)
        Me.chk2001.TabIndex = 11
        Me.chk2001.Text = "2001年度(平成13年度)"
        '
        'chk2002
        '
        Me.chk2002.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk2002.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2002.Location = New System.Drawing.Point(14, 264)
        Me.chk2002.Name = "chk2002"
        Me.chk2002.Size = New System.Drawing.Size(152, 16)
        Me.chk2002.TabIndex = 10
        Me.chk2002.Text = "2002年度(平成14年度)"
        '
        'chk2003
        '
        Me.chk2003.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk2003.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2003.Location = New System.Drawing.Point(14, 240)
        Me.chk2003.Name = "chk2003"
        Me.chk2003.Size = New System.Drawing.Size(152, 16)
        Me.chk2003.TabIndex = 9
        Me.chk2003.Text = "2003年度(平成15年度)"
        '
        'chk2004
        '
        Me.chk2004.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk2004.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk2004.Location = New System.Drawing.Point(14, 216)
        Me.chk2004.Name = "chk2004"
        Me.chk2004.Size = New System.Drawing.Size(152, 16)
        Me.chk2004.TabIndex = 8
        Me.chk2004.Text = "2004年度(平成16年度)"
        '
        'Panel_3
        '
        Me.Panel_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_3.Controls.Add(Me.Label21)
        Me.Panel_3.Controls.Add(Me.GroupBox1)
        Me.Panel_3.Controls.Add(Me.GroupBox6)
        Me.Panel_3.Controls.Add(Me.GroupBox5)
        Me.Panel_3.Controls.Add(Me.Label6)
        Me.Panel_3.Location = New System.Drawing.Point(8, 112)
        Me.Panel_3.Name = "Panel_3"
        Me.Panel_3.Size = New System.Drawing.Size(453, 471)
        Me.Panel_3.TabIndex = 6
        Me.Panel_3.Visible = False
        '
        'Label21
        '
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label21.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label21.Location = New System.Drawing.Point(400, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 16)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "(3/6)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkHistory)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(253, 248)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 56)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ヒストリー設定"
        '
        'chkHistory
        '
        Me.chkHistory.Checked = True
        Me.chkHistory.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHistory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkHistory.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkHistory.Location = New System.Drawing.Point(20, 24)
        Me.chkHistory.Name = "chkHistory"
        Me.chkHistory.Size = New System.Drawing.Size(136, 16)
        Me.chkHistory.TabIndex = 0
        Me.chkHistory.Text = "ヒストリーに記録"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkOPutBikou)
        Me.GroupBox6.Controls.Add(Me.chkOPutBunrui)
        Me.GroupBox6.Controls.Add(Me.chkOPutJoken)
        Me.GroupBox6.Controls.Add(Me.chkOPutMemo)
        Me.GroupBox6.Controls.Add(Me.chkOPutNittei)
        Me.GroupBox6.Controls.Add(Me.chkOPutNendo)
        Me.GroupBox6.Controls.Add(Me.chkOPutFileNo)
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox6.Location = New System.Drawing.Point(253, 40)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(168, 200)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "解答用紙への出力情報"
        '
        'chkOPutBikou
        '
        Me.chkOPutBikou.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOPutBikou.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOPutBikou.Location = New System.Drawing.Point(20, 168)
        Me.chkOPutBikou.Name = "chkOPutBikou"
        Me.chkOPutBikou.Size = New System.Drawing.Size(112, 16)
        Me.chkOPutBikou.TabIndex = 6
        Me.chkOPutBikou.Text = "備考"
        Me.chkOPutBikou.Visible = False
        '
        'chkOPutBunrui
        '
        Me.chkOPutBunrui.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOPutBunrui.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOPutBunrui.Location = New System.Drawing.Point(20, 144)
        Me.chkOPutBunrui.Name = "chkOPutBunrui"
        Me.chkOPutBunrui.Size = New System.Drawing.Size(112, 16)
        Me.chkOPutBunrui.TabIndex = 5
        Me.chkOPutBunrui.Text = "分類１～８"
        '
        'chkOPutJoken
        '
        Me.chkOPutJoken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOPutJoken.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOPutJoken.Location = New System.Drawing.Point(20, 120)
        Me.chkOPutJoken.Name = "chkOPutJoken"
        Me.chkOPutJoken.Size = New System.Drawing.Size(112, 16)
        Me.chkOPutJoken.TabIndex = 4
        Me.chkOPutJoken.Text = "検索条件"
        '
        'chkOPutMemo
        '
        Me.chkOPutMemo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOPutMemo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOPutMemo.Location = New System.Drawing.Point(20, 96)
        Me.chkOPutMemo.Name = "chkOPutMemo"
        Me.chkOPutMemo.Size = New System.Drawing.Size(112, 16)
        Me.chkOPutMemo.TabIndex = 3
        Me.chkOPutMemo.Text = "メモ"
        '
        'chkOPutNittei
        '
        Me.chkOPutNittei.Checked = True
        Me.chkOPutNittei.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOPutNittei.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOPutNittei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOPutNittei.Location = New System.Drawing.Point(20, 72)
        Me.chkOPutNittei.Name = "chkOPutNittei"
        Me.chkOPutNittei.Size = New System.Drawing.Size(112, 16)
        Me.chkOPutNittei.TabIndex = 2
        Me.chkOPutNittei.Text = "日程・学部・学科"
        '
        'chkOPutNendo
        '
        Me.chkOPutNendo.Checked = True
        Me.chkOPutNendo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOPutNendo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOPutNendo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOPutNendo.Location = New System.Drawing.Point(20, 48)
        Me.chkOPutNendo.Name = "chkOPutNendo"
        Me.chkOPutNendo.Size = New System.Drawing.Size(112, 16)
        Me.chkOPutNendo.TabIndex = 1
        Me.chkOPutNendo.Text = "年度"
        '
        'chkOPutFileNo
        '
        Me.chkOPutFileNo.Checked = True
        Me.chkOPutFileNo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOPutFileNo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOPutFileNo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOPutFileNo.Location = New System.Drawing.Point(20, 24)
        Me.chkOPutFileNo.Name = "chkOPutFileNo"
        Me.chkOPutFileNo.Size = New System.Drawing.Size(112, 16)
        Me.chkOPutFileNo.TabIndex = 0
        Me.chkOPutFileNo.Text = "FileNo"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rchJunjoSample)
        Me.GroupBox5.Controls.Add(Me.picKaitouOnly)
        Me.GroupBox5.Controls.Add(Me.picMondaiOnly)
        Me.GroupBox5.Controls.Add(Me.picBetubetu)
        Me.GroupBox5.Controls.Add(Me.picKougo)
        Me.GroupBox5.Controls.Add(Me.rdoKaitouOnly)
        Me.GroupBox5.Controls.Add(Me.rdoMondaiOnly)
        Me.GroupBox5.Controls.Add(Me.rdoBetubetu)
        Me.GroupBox5.Controls.Add(Me.rdoKougo)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(16, 40)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(216, 264)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "問題・解答の順序"
        '
        'rchJunjoSample
        '
        Me.rchJunjoSample.BackColor = System.Drawing.SystemColors.Window
        Me.rchJunjoSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rchJunjoSample.Cursor = System.Windows.Forms.Cursors.Default
        Me.rchJunjoSample.Location = New System.Drawing.Point(116, 60)
        Me.rchJunjoSample.Name = "rchJunjoSample"
        Me.rchJunjoSample.ReadOnly = True
        Me.rchJunjoSample.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rchJunjoSample.Size = New System.Drawing.Size(80, 148)
        Me.rchJunjoSample.TabIndex = 4
        Me.rchJunjoSample.Text = ""
        '
        'picKaitouOnly
        '
        Me.picKaitouOnly.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picKaitouOnly.Image = CType(resources.GetObject("picKaitouOnly.Image"), System.Drawing.Image)
        Me.picKaitouOnly.Location = New System.Drawing.Point(36, 196)
        Me.picKaitouOnly.Name = "picKaitouOnly"
        Me.picKaitouOnly.Size = New System.Drawing.Size(33, 33)
        Me.picKaitouOnly.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKaitouOnly.TabIndex = 18
        Me.picKaitouOnly.TabStop = False
        '
        'picMondaiOnly
        '
        Me.picMondaiOnly.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMondaiOnly.Image = CType(resources.GetObject("picMondaiOnly.Image"), System.Drawing.Image)
        Me.picMondaiOnly.Location = New System.Drawing.Point(36, 148)
        Me.picMondaiOnly.Name = "picMondaiOnly"
        Me.picMondaiOnly.Size = New System.Drawing.Size(33, 33)
        Me.picMondaiOnly.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMondaiOnly.TabIndex = 17
        Me.picMondaiOnly.TabStop = False
        '
        'picBetubetu
        '
        Me.picBetubetu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBetubetu.Image = CType(resources.GetObject("picBetubetu.Image"), System.Drawing.Image)
        Me.picBetubetu.Location = New System.Drawing.Point(36, 92)
        Me.picBetubetu.Name = "picBetubetu"
        Me.picBetubetu.Size = New System.Drawing.Size(62, 41)
        Me.picBetubetu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBetubetu.TabIndex = 16
        Me.picBetubetu.TabStop = False
        '
        'picKougo
        '
        Me.picKougo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picKougo.Image = CType(resources.GetObject("picKougo.Image"), System.Drawing.Image)
        Me.picKougo.Location = New System.Drawing.Point(36, 36)
        Me.picKougo.Name = "picKougo"
        Me.picKougo.Size = New System.Drawing.Size(62, 41)
        Me.picKougo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKougo.TabIndex = 15
        Me.picKougo.TabStop = False
        '
        'rdoKaitouOnly
        '
        Me.rdoKaitouOnly.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoKaitouOnly.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoKaitouOnly.Location = New System.Drawing.Point(12, 208)
        Me.rdoKaitouOnly.Name = "rdoKaitouOnly"
        Me.rdoKaitouOnly.Size = New System.Drawing.Size(32, 16)
        Me.rdoKaitouOnly.TabIndex = 3
        '
        'rdoMondaiOnly
        '
        Me.rdoMondaiOnly.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoMondaiOnly.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoMondaiOnly.Location = New System.Drawing.Point(12, 160)
        Me.rdoMondaiOnly.Name = "rdoMondaiOnly"
        Me.rdoMondaiOnly.Size = New System.Drawing.Size(32, 16)
        Me.rdoMondaiOnly.TabIndex = 2
        '
        'rdoBetubetu
        '
        Me.rdoBetubetu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoBetubetu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoBetubetu.Location = New System.Drawing.Point(12, 106)
        Me.rdoBetubetu.Name = "rdoBetubetu"
        Me.rdoBetubetu.Size = New System.Drawing.Size(32, 16)
        Me.rdoBetubetu.TabIndex = 1
        '
        'rdoKougo
        '
        Me.rdoKougo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoKougo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoKougo.Location = New System.Drawing.Point(12, 50)
        Me.rdoKougo.Name = "rdoKougo"
        Me.rdoKougo.Size = New System.Drawing.Size(32, 16)
        Me.rdoKougo.TabIndex = 0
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
        Me.Label6.Text = "テスト作成設定"
        '
        'Panel_2
        '
        Me.Panel_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_2.Controls.Add(Me.Label19)
        Me.Panel_2.Controls.Add(Me.GroupBox4)
        Me.Panel_2.Controls.Add(Me.GroupBox9)
        Me.Panel_2.Controls.Add(Me.Label7)
        Me.Panel_2.Location = New System.Drawing.Point(8, 112)
        Me.Panel_2.Name = "Panel_2"
        Me.Panel_2.Size = New System.Drawing.Size(453, 471)
        Me.Panel_2.TabIndex = 5
        Me.Panel_2.Visible = False
        '
        'Label19
        '
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label19.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label19.Location = New System.Drawing.Point(400, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(32, 16)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "(2/6)"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lboxSelectFormat)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(234, 48)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(192, 178)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "用紙サイズ・用紙方向"
        '
        'lboxSelectFormat
        '
        Me.lboxSelectFormat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lboxSelectFormat.ItemHeight = 12
        Me.lboxSelectFormat.Items.AddRange(New Object() {"A4横段組.dot", "A4縦.dot", "A4縦段組.dot", "B4横.dot", "B4横段組.dot", "B4縦.dot", "B4縦段組.dot", "B5横.dot", "B5縦.dot"})
        Me.lboxSelectFormat.Location = New System.Drawing.Point(24, 32)
        Me.lboxSelectFormat.Name = "lboxSelectFormat"
        Me.lboxSelectFormat.Size = New System.Drawing.Size(144, 136)
        Me.lboxSelectFormat.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(24, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "ﾃｽﾄﾃﾝﾌﾟﾚｰﾄ"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.rdoIchitaro)
        Me.GroupBox9.Controls.Add(Me.rdoWord)
        Me.GroupBox9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox9.Location = New System.Drawing.Point(16, 48)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(192, 80)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "使用するワープロソフト"
        '
        'rdoIchitaro
        '
        Me.rdoIchitaro.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoIchitaro.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoIchitaro.Location = New System.Drawing.Point(16, 48)
        Me.rdoIchitaro.Name = "rdoIchitaro"
        Me.rdoIchitaro.Size = New System.Drawing.Size(144, 16)
        Me.rdoIchitaro.TabIndex = 1
        Me.rdoIchitaro.Text = "一太郎 10以上"
        '
        'rdoWord
        '
        Me.rdoWord.Checked = True
        Me.rdoWord.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoWord.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoWord.Location = New System.Drawing.Point(16, 24)
        Me.rdoWord.Name = "rdoWord"
        Me.rdoWord.Size = New System.Drawing.Size(144, 16)
        Me.rdoWord.TabIndex = 0
        Me.rdoWord.TabStop = True
        Me.rdoWord.Text = "MS-Word 97以上"
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(8, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(224, 24)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "ワープロ・テンプレート設定"
        '
        'Panel_1
        '
        Me.Panel_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_1.Controls.Add(Me.Label20)
        Me.Panel_1.Controls.Add(Me.Label11)
        Me.Panel_1.Controls.Add(Me.Label9)
        Me.Panel_1.Controls.Add(Me.Label8)
        Me.Panel_1.Location = New System.Drawing.Point(8, 112)
        Me.Panel_1.Name = "Panel_1"
        Me.Panel_1.Size = New System.Drawing.Size(453, 471)
        Me.Panel_1.TabIndex = 4
        '
        'Label20
        '
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label20.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label20.Location = New System.Drawing.Point(400, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(32, 16)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "(1/6)"
        '
        'Label11
        '
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label11.Location = New System.Drawing.Point(24, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(288, 16)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "次へのボタンをクリックしてください。"
        '
        'Label9
        '
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Location = New System.Drawing.Point(24, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(288, 16)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "はじめての起動ですので、初期設定を行います。"
        '
        'Label8
        '
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 24)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "初期設定"
        '
        'Panel_6
        '
        Me.Panel_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_6.Controls.Add(Me.Label22)
        Me.Panel_6.Controls.Add(Me.Label17)
        Me.Panel_6.Controls.Add(Me.Label12)
        Me.Panel_6.Controls.Add(Me.Label15)
        Me.Panel_6.Controls.Add(Me.Label16)
        Me.Panel_6.Location = New System.Drawing.Point(8, 112)
        Me.Panel_6.Name = "Panel_6"
        Me.Panel_6.Size = New System.Drawing.Size(453, 471)
        Me.Panel_6.TabIndex = 8
        Me.Panel_6.Visible = False
        '
        'Label22
        '
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label22.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label22.Location = New System.Drawing.Point(400, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(32, 16)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "(6/6)"
        '
        'Label17
        '
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label17.Location = New System.Drawing.Point(24, 120)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(288, 16)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "メニューの「ツール」→「オプション」を選んでください。"
        '
        'Label12
        '
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label12.Location = New System.Drawing.Point(24, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(288, 16)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "後から設定を変更することもできます。"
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
        'btnForward
        '
        Me.btnForward.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnForward.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnForward.Location = New System.Drawing.Point(389, 590)
        Me.btnForward.Name = "btnForward"
        Me.btnForward.Size = New System.Drawing.Size(72, 24)
        Me.btnForward.TabIndex = 1
        Me.btnForward.Text = "次へ"
        '
        'btnBack
        '
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBack.Location = New System.Drawing.Point(308, 590)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(72, 24)
        Me.btnBack.TabIndex = 0
        Me.btnBack.Text = "戻る"
        '
        'Panel_5
        '
        Me.Panel_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_5.Controls.Add(Me.GroupBox11)
        Me.Panel_5.Controls.Add(Me.gboxProxy)
        Me.Panel_5.Controls.Add(Me.Label23)
        Me.Panel_5.Controls.Add(Me.GroupBox10)
        Me.Panel_5.Controls.Add(Me.GroupBox2)
        Me.Panel_5.Controls.Add(Me.Label3)
        Me.Panel_5.Controls.Add(Me.Label26)
        Me.Panel_5.Location = New System.Drawing.Point(8, 112)
        Me.Panel_5.Name = "Panel_5"
        Me.Panel_5.Size = New System.Drawing.Size(453, 471)
        Me.Panel_5.TabIndex = 10
        Me.Panel_5.Visible = False
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label27)
        Me.GroupBox11.Controls.Add(Me.Label1)
        Me.GroupBox11.Controls.Add(Me.rdoTargetNotAll)
        Me.GroupBox11.Controls.Add(Me.rdoTargetAll)
        Me.GroupBox11.Location = New System.Drawing.Point(16, 187)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(128, 181)
        Me.GroupBox11.TabIndex = 3
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "アップデート対象"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label27.Location = New System.Drawing.Point(32, 40)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(70, 36)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "プログラム、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "データベース、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "問題データ"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(32, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 24)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "プログラム、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "データベースのみ"
        '
        'rdoTargetNotAll
        '
        Me.rdoTargetNotAll.AutoSize = True
        Me.rdoTargetNotAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoTargetNotAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoTargetNotAll.Location = New System.Drawing.Point(16, 98)
        Me.rdoTargetNotAll.Name = "rdoTargetNotAll"
        Me.rdoTargetNotAll.Size = New System.Drawing.Size(53, 17)
        Me.rdoTargetNotAll.TabIndex = 2
        Me.rdoTargetNotAll.Text = "一部"
        Me.rdoTargetNotAll.UseVisualStyleBackColor = True
        '
        'rdoTargetAll
        '
        Me.rdoTargetAll.AutoSize = True
        Me.rdoTargetAll.Checked = True
        Me.rdoTargetAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoTargetAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoTargetAll.Location = New System.Drawing.Point(16, 19)
        Me.rdoTargetAll.Name = "rdoTargetAll"
        Me.rdoTargetAll.Size = New System.Drawing.Size(53, 17)
        Me.rdoTargetAll.TabIndex = 0
        Me.rdoTargetAll.TabStop = True
        Me.rdoTargetAll.Text = "完全"
        Me.rdoTargetAll.UseVisualStyleBackColor = True
        '
        'gboxProxy
        '
        Me.gboxProxy.Controls.Add(Me.nudProxyPort)
        Me.gboxProxy.Controls.Add(Me.Label25)
        Me.gboxProxy.Controls.Add(Me.Label24)
        Me.gboxProxy.Controls.Add(Me.txtProxyURL)
        Me.gboxProxy.Controls.Add(Me.chkUseProxy)
        Me.gboxProxy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gboxProxy.Location = New System.Drawing.Point(16, 380)
        Me.gboxProxy.Name = "gboxProxy"
        Me.gboxProxy.Size = New System.Drawing.Size(422, 77)
        Me.gboxProxy.TabIndex = 5
        Me.gboxProxy.TabStop = False
        Me.gboxProxy.Text = "プロキシサーバー設定"
        '
        'nudProxyPort
        '
        Me.nudProxyPort.Location = New System.Drawing.Point(359, 44)
        Me.nudProxyPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudProxyPort.Name = "nudProxyPort"
        Me.nudProxyPort.Size = New System.Drawing.Size(54, 19)
        Me.nudProxyPort.TabIndex = 4
        Me.nudProxyPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudProxyPort.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label25.Location = New System.Drawing.Point(318, 47)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 12)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "ポート："
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label24.Location = New System.Drawing.Point(14, 47)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(47, 12)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "アドレス："
        '
        'txtProxyURL
        '
        Me.txtProxyURL.Location = New System.Drawing.Point(64, 44)
        Me.txtProxyURL.MaxLength = 256
        Me.txtProxyURL.Name = "txtProxyURL"
        Me.txtProxyURL.Size = New System.Drawing.Size(244, 19)
        Me.txtProxyURL.TabIndex = 1
        '
        'chkUseProxy
        '
        Me.chkUseProxy.AutoSize = True
        Me.chkUseProxy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUseProxy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkUseProxy.Location = New System.Drawing.Point(16, 22)
        Me.chkUseProxy.Name = "chkUseProxy"
        Me.chkUseProxy.Size = New System.Drawing.Size(160, 17)
        Me.chkUseProxy.TabIndex = 0
        Me.chkUseProxy.Text = "プロキシサーバーを使用する"
        Me.chkUseProxy.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label23.Location = New System.Drawing.Point(16, 38)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(342, 14)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "「キー登録」の完了後にWebアップデート機能をご利用いただけます。"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Panel2)
        Me.GroupBox10.Controls.Add(Me.rdoUpdateFileManual)
        Me.GroupBox10.Controls.Add(Me.rdoUpdateFileParts)
        Me.GroupBox10.Controls.Add(Me.rdoUpdateFileAll)
        Me.GroupBox10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox10.Location = New System.Drawing.Point(150, 188)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(288, 180)
        Me.GroupBox10.TabIndex = 4
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "対象とする問題ファイル"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.chkUpdateFileTXT0)
        Me.Panel2.Controls.Add(Me.chkUpdateFileTXT)
        Me.Panel2.Controls.Add(Me.chkUpdateFilePDF)
        Me.Panel2.Controls.Add(Me.chkUpdateFileIchitaro)
        Me.Panel2.Controls.Add(Me.chkUpdateFileWord)
        Me.Panel2.Location = New System.Drawing.Point(32, 62)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(248, 92)
        Me.Panel2.TabIndex = 2
        '
        'chkUpdateFileTXT0
        '
        Me.chkUpdateFileTXT0.Checked = True
        Me.chkUpdateFileTXT0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUpdateFileTXT0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUpdateFileTXT0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkUpdateFileTXT0.Location = New System.Drawing.Point(8, 70)
        Me.chkUpdateFileTXT0.Name = "chkUpdateFileTXT0"
        Me.chkUpdateFileTXT0.Size = New System.Drawing.Size(208, 16)
        Me.chkUpdateFileTXT0.TabIndex = 4
        Me.chkUpdateFileTXT0.Text = "TXT0    全問表示用テキストファイル"
        '
        'chkUpdateFileTXT
        '
        Me.chkUpdateFileTXT.Checked = True
        Me.chkUpdateFileTXT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUpdateFileTXT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUpdateFileTXT.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkUpdateFileTXT.Location = New System.Drawing.Point(8, 54)
        Me.chkUpdateFileTXT.Name = "chkUpdateFileTXT"
        Me.chkUpdateFileTXT.Size = New System.Drawing.Size(224, 16)
        Me.chkUpdateFileTXT.TabIndex = 3
        Me.chkUpdateFileTXT.Text = "TXT      問題プレビュー用テキストファイル"
        '
        'chkUpdateFilePDF
        '
        Me.chkUpdateFilePDF.Checked = True
        Me.chkUpdateFilePDF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUpdateFilePDF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUpdateFilePDF.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkUpdateFilePDF.Location = New System.Drawing.Point(8, 38)
        Me.chkUpdateFilePDF.Name = "chkUpdateFilePDF"
        Me.chkUpdateFilePDF.Size = New System.Drawing.Size(184, 16)
        Me.chkUpdateFilePDF.TabIndex = 2
        Me.chkUpdateFilePDF.Text = "PDF      問題原稿画像ファイル"
        '
        'chkUpdateFileIchitaro
        '
        Me.chkUpdateFileIchitaro.Checked = True
        Me.chkUpdateFileIchitaro.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUpdateFileIchitaro.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUpdateFileIchitaro.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkUpdateFileIchitaro.Location = New System.Drawing.Point(8, 22)
        Me.chkUpdateFileIchitaro.Name = "chkUpdateFileIchitaro"
        Me.chkUpdateFileIchitaro.Size = New System.Drawing.Size(160, 16)
        Me.chkUpdateFileIchitaro.TabIndex = 1
        Me.chkUpdateFileIchitaro.Text = "Ichitaro  一太郎ファイル"
        '
        'chkUpdateFileWord
        '
        Me.chkUpdateFileWord.Checked = True
        Me.chkUpdateFileWord.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUpdateFileWord.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUpdateFileWord.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkUpdateFileWord.Location = New System.Drawing.Point(8, 6)
        Me.chkUpdateFileWord.Name = "chkUpdateFileWord"
        Me.chkUpdateFileWord.Size = New System.Drawing.Size(160, 16)
        Me.chkUpdateFileWord.TabIndex = 0
        Me.chkUpdateFileWord.Text = "Word     MS-Wordファイル"
        '
        'rdoUpdateFileManual
        '
        Me.rdoUpdateFileManual.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoUpdateFileManual.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoUpdateFileManual.Location = New System.Drawing.Point(16, 156)
        Me.rdoUpdateFileManual.Name = "rdoUpdateFileManual"
        Me.rdoUpdateFileManual.Size = New System.Drawing.Size(56, 16)
        Me.rdoUpdateFileManual.TabIndex = 3
        Me.rdoUpdateFileManual.Text = "手動"
        '
        'rdoUpdateFileParts
        '
        Me.rdoUpdateFileParts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoUpdateFileParts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoUpdateFileParts.Location = New System.Drawing.Point(16, 44)
        Me.rdoUpdateFileParts.Name = "rdoUpdateFileParts"
        Me.rdoUpdateFileParts.Size = New System.Drawing.Size(56, 16)
        Me.rdoUpdateFileParts.TabIndex = 1
        Me.rdoUpdateFileParts.Text = "一部"
        '
        'rdoUpdateFileAll
        '
        Me.rdoUpdateFileAll.Checked = True
        Me.rdoUpdateFileAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoUpdateFileAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoUpdateFileAll.Location = New System.Drawing.Point(16, 20)
        Me.rdoUpdateFileAll.Name = "rdoUpdateFileAll"
        Me.rdoUpdateFileAll.Size = New System.Drawing.Size(88, 16)
        Me.rdoUpdateFileAll.TabIndex = 0
        Me.rdoUpdateFileAll.TabStop = True
        Me.rdoUpdateFileAll.Text = "全て（推奨）"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.rdoUpdateManual)
        Me.GroupBox2.Controls.Add(Me.rdoUpdateAuto)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(16, 56)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(422, 124)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "更新確認の方法"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdoUpdateMonth)
        Me.Panel1.Controls.Add(Me.rdoUpdateWeek)
        Me.Panel1.Controls.Add(Me.rdoUpdateDay)
        Me.Panel1.Location = New System.Drawing.Point(32, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(184, 60)
        Me.Panel1.TabIndex = 1
        '
        'rdoUpdateMonth
        '
        Me.rdoUpdateMonth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoUpdateMonth.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoUpdateMonth.Location = New System.Drawing.Point(8, 38)
        Me.rdoUpdateMonth.Name = "rdoUpdateMonth"
        Me.rdoUpdateMonth.Size = New System.Drawing.Size(80, 16)
        Me.rdoUpdateMonth.TabIndex = 2
        Me.rdoUpdateMonth.Text = "1ヶ月に1度"
        '
        'rdoUpdateWeek
        '
        Me.rdoUpdateWeek.Checked = True
        Me.rdoUpdateWeek.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoUpdateWeek.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoUpdateWeek.Location = New System.Drawing.Point(8, 22)
        Me.rdoUpdateWeek.Name = "rdoUpdateWeek"
        Me.rdoUpdateWeek.Size = New System.Drawing.Size(80, 16)
        Me.rdoUpdateWeek.TabIndex = 1
        Me.rdoUpdateWeek.TabStop = True
        Me.rdoUpdateWeek.Text = "1週間に1度"
        '
        'rdoUpdateDay
        '
        Me.rdoUpdateDay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoUpdateDay.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoUpdateDay.Location = New System.Drawing.Point(8, 6)
        Me.rdoUpdateDay.Name = "rdoUpdateDay"
        Me.rdoUpdateDay.Size = New System.Drawing.Size(80, 16)
        Me.rdoUpdateDay.TabIndex = 0
        Me.rdoUpdateDay.Text = "毎日"
        '
        'rdoUpdateManual
        '
        Me.rdoUpdateManual.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoUpdateManual.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoUpdateManual.Location = New System.Drawing.Point(16, 100)
        Me.rdoUpdateManual.Name = "rdoUpdateManual"
        Me.rdoUpdateManual.Size = New System.Drawing.Size(184, 16)
        Me.rdoUpdateManual.TabIndex = 2
        Me.rdoUpdateManual.Text = "アップデートの確認を手動で行う"
        '
        'rdoUpdateAuto
        '
        Me.rdoUpdateAuto.Checked = True
        Me.rdoUpdateAuto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoUpdateAuto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdoUpdateAuto.Location = New System.Drawing.Point(16, 20)
        Me.rdoUpdateAuto.Name = "rdoUpdateAuto"
        Me.rdoUpdateAuto.Size = New System.Drawing.Size(320, 16)
        Me.rdoUpdateAuto.TabIndex = 0
        Me.rdoUpdateAuto.TabStop = True
        Me.rdoUpdateAuto.Text = "起動時にアップデートの確認をし、更新がある場合は通知する"
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label3.Location = New System.Drawing.Point(400, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "(5/6)"
        '
        'Label26
        '
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Red
        Me.Label26.Location = New System.Drawing.Point(8, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(192, 24)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Webアップデート設定"
        '
        'picDemo
        '
        Me.picDemo.BackColor = System.Drawing.Color.Transparent
        Me.picDemo.Image = CType(resources.GetObject("picDemo.Image"), System.Drawing.Image)
        Me.picDemo.Location = New System.Drawing.Point(8, 8)
        Me.picDemo.Name = "picDemo"
        Me.picDemo.Size = New System.Drawing.Size(216, 96)
        Me.picDemo.TabIndex = 11
        Me.picDemo.TabStop = False
        Me.picDemo.Visible = False
        '
        'frmInitSetUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 621)
        Me.Controls.Add(Me.btnForward)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblSubjectName)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.picNormal)
        Me.Controls.Add(Me.picDemo)
        Me.Controls.Add(Me.Panel_1)
        Me.Controls.Add(Me.Panel_2)
        Me.Controls.Add(Me.Panel_5)
        Me.Controls.Add(Me.Panel_3)
        Me.Controls.Add(Me.Panel_4)
        Me.Controls.Add(Me.Panel_6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInitSetUp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "初期設定"
        CType(Me.picNormal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_4.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.Panel_3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.picKaitouOnly, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMondaiOnly, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBetubetu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKougo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.Panel_1.ResumeLayout(False)
        Me.Panel_6.ResumeLayout(False)
        Me.Panel_5.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.gboxProxy.ResumeLayout(False)
        Me.gboxProxy.PerformLayout()
        CType(Me.nudProxyPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.picDemo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
