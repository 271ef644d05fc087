Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices
Imports RichTextBoxExLib

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'Label47
        '
        Label47.Text = "都道府県"
        '
        'Label46
        '
        Label46.FlatStyle = System.Windows.Forms.FlatStyle.System
        Label46.ForeColor = System.Drawing.Color.White
        Label46.Location = New System.Drawing.Point(16, 16)
        Label46.Name = "Label46"
        Label46.Size = New System.Drawing.Size(56, 16)
        Label46.TabIndex = 16
        Label46.Text = "地域"
        '
        'TabPage6
        '
        TabPage6.BackColor = System.Drawing.Color.Gray
        TabPage6.Controls.Add(Me.Label44)
        TabPage6.Controls.Add(Me.cmbJKKana)
        TabPage6.Controls.Add(Me.cmbJKKanaGyou)
        TabPage6.Controls.Add(Me.Label43)
        TabPage6.Controls.Add(Me.btnJKDaigaku)
        TabPage6.Cursor = System.Windows.Forms.Cursors.Default
        TabPage6.Location = New System.Drawing.Point(4, 48)
        TabPage6.Name = "TabPage6"
        TabPage6.Size = New System.Drawing.Size(208, 420)
        TabPage6.TabIndex = 2
        TabPage6.Text = "  大学  "
        TabPage6.Visible = False
        '
        'Label44
        '
        Label44.FlatStyle = System.Windows.Forms.FlatStyle.System
        Label44.ForeColor = System.Drawing.Color.White
        Label44.Location = New System.Drawing.Point(91, 46)
        Label44.Name = "Label44"
        Label44.Size = New System.Drawing.Size(20, 16)
        Label44.TabIndex = 18
        Label44.Text = "→"
        '
        'cmbJKKana
        '
        cmbJKKana.Location = New System.Drawing.Point(112, 40)
        cmbJKKana.Name = "cmbJKKana"
        cmbJKKana.Size = New System.Drawing.Size(44, 20)
        cmbJKKana.TabIndex = 17
        '
        'cmbJKKanaGyou
        '
        cmbJKKanaGyou.Location = New System.Drawing.Point(16, 40)
        cmbJKKanaGyou.Name = "cmbJKKanaGyou"
        cmbJKKanaGyou.Size = New System.Drawing.Size(64, 20)
        cmbJKKanaGyou.TabIndex = 16
        '
        'Label43
        '
        Label43.FlatStyle = System.Windows.Forms.FlatStyle.System
        Label43.ForeColor = System.Drawing.Color.White
        Label43.Location = New System.Drawing.Point(16, 16)
        Label43.Name = "Label43"
        Label43.Size = New System.Drawing.Size(64, 16)
        Label43.TabIndex = 15
        Label43.Text = "最初の１字"
        '
        'btnJKDaigaku
        '
        btnJKDaigaku.BackColor = System.Drawing.Color.LightSteelBlue
        btnJKDaigaku.Cursor = System.Windows.Forms.Cursors.Hand
        btnJKDaigaku.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnJKDaigaku.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        btnJKDaigaku.Location = New System.Drawing.Point(68, 88)
        btnJKDaigaku.Name = "btnJKDaigaku"
        btnJKDaigaku.Size = New System.Drawing.Size(80, 20)
        btnJKDaigaku.TabIndex = 14
        btnJKDaigaku.Text = "実行"
        btnJKDaigaku.UseVisualStyleBackColor = False
        '
        'PanelLeftTop
        '
        PanelLeftTop.AutoSize = True
        PanelLeftTop.BackgroundImage = CType(resources.GetObject("PanelLeftTop.BackgroundImage"), System.Drawing.Image)
        PanelLeftTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PanelLeftTop.Controls.Add(Me.btnGoHelp)
        PanelLeftTop.Controls.Add(Me.gboxListJunjo)
        PanelLeftTop.Controls.Add(Me.cboFreeWord)
        PanelLeftTop.Controls.Add(Me.btnGo)
        PanelLeftTop.Controls.Add(Me.gboxKensakuTaisyou)
        PanelLeftTop.Dock = System.Windows.Forms.DockStyle.Top
        PanelLeftTop.Location = New System.Drawing.Point(0, 0)
        PanelLeftTop.Margin = New System.Windows.Forms.Padding(2)
        PanelLeftTop.Name = "PanelLeftTop"
        PanelLeftTop.Size = New System.Drawing.Size(216, 123)
        PanelLeftTop.TabIndex = 5
        '
        'btnGoHelp
        '
        btnGoHelp.BackColor = System.Drawing.Color.Transparent
        btnGoHelp.BackgroundImage = CType(resources.GetObject("btnGoHelp.BackgroundImage"), System.Drawing.Image)
        btnGoHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnGoHelp.Cursor = System.Windows.Forms.Cursors.Hand
        btnGoHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        btnGoHelp.Location = New System.Drawing.Point(190, 6)
        btnGoHelp.Margin = New System.Windows.Forms.Padding(2)
        btnGoHelp.Name = "btnGoHelp"
        btnGoHelp.Size = New System.Drawing.Size(20, 20)
        btnGoHelp.TabIndex = 4
        btnGoHelp.UseVisualStyleBackColor = False
        '
        'gboxListJunjo
        '
        gboxListJunjo.BackColor = System.Drawing.Color.Transparent
        gboxListJunjo.Controls.Add(Me.rdo50OnJun)
        gboxListJunjo.Controls.Add(Me.rdoHidukeJun)
        gboxListJunjo.Location = New System.Drawing.Point(112, 32)
        gboxListJunjo.Name = "gboxListJunjo"
        gboxListJunjo.Size = New System.Drawing.Size(96, 88)
        gboxListJunjo.TabIndex = 3
        gboxListJunjo.TabStop = False
        gboxListJunjo.Text = " リストの順序"
        '
        'rdo50OnJun
        '
        rdo50OnJun.BackColor = System.Drawing.Color.Transparent
        rdo50OnJun.Cursor = System.Windows.Forms.Cursors.Hand
        rdo50OnJun.Location = New System.Drawing.Point(8, 56)
        rdo50OnJun.Name = "rdo50OnJun"
        rdo50OnJun.Size = New System.Drawing.Size(88, 16)
        rdo50OnJun.TabIndex = 1
        rdo50OnJun.Text = "五十音順"
        rdo50OnJun.UseVisualStyleBackColor = False
        '
        'rdoHidukeJun
        '
        rdoHidukeJun.BackColor = System.Drawing.Color.Transparent
        rdoHidukeJun.Checked = True
        rdoHidukeJun.Cursor = System.Windows.Forms.Cursors.Hand
        rdoHidukeJun.Location = New System.Drawing.Point(8, 24)
        rdoHidukeJun.Name = "rdoHidukeJun"
        rdoHidukeJun.Size = New System.Drawing.Size(88, 16)
        rdoHidukeJun.TabIndex = 0
        rdoHidukeJun.TabStop = True
        rdoHidukeJun.Text = "使用日時順"
        rdoHidukeJun.UseVisualStyleBackColor = False
        '
        'cboFreeWord
        '
        cboFreeWord.Location = New System.Drawing.Point(8, 6)
        cboFreeWord.MaxLength = 255
        cboFreeWord.Name = "cboFreeWord"
        cboFreeWord.Size = New System.Drawing.Size(158, 20)
        cboFreeWord.TabIndex = 0
        '
        'btnGo
        '
        btnGo.BackColor = System.Drawing.Color.Transparent
        btnGo.BackgroundImage = CType(resources.GetObject("btnGo.BackgroundImage"), System.Drawing.Image)
        btnGo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnGo.Cursor = System.Windows.Forms.Cursors.Hand
        btnGo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        btnGo.Location = New System.Drawing.Point(170, 6)
        btnGo.Margin = New System.Windows.Forms.Padding(2)
        btnGo.Name = "btnGo"
        btnGo.Size = New System.Drawing.Size(20, 20)
        btnGo.TabIndex = 1
        btnGo.UseVisualStyleBackColor = False
        '
        'gboxKensakuTaisyou
        '
        gboxKensakuTaisyou.BackColor = System.Drawing.Color.Transparent
        gboxKensakuTaisyou.Controls.Add(Me.rdoBunrui)
        gboxKensakuTaisyou.Controls.Add(Me.rdoDaigaku)
        gboxKensakuTaisyou.Controls.Add(Me.rdoMondai)
        gboxKensakuTaisyou.Controls.Add(Me.rdoMemo)
        gboxKensakuTaisyou.Location = New System.Drawing.Point(8, 32)
        gboxKensakuTaisyou.Name = "gboxKensakuTaisyou"
        gboxKensakuTaisyou.Size = New System.Drawing.Size(96, 88)
        gboxKensakuTaisyou.TabIndex = 2
        gboxKensakuTaisyou.TabStop = False
        gboxKensakuTaisyou.Text = " 検索対象"
        '
        'rdoBunrui
        '
        rdoBunrui.Cursor = System.Windows.Forms.Cursors.Hand
        rdoBunrui.Location = New System.Drawing.Point(8, 64)
        rdoBunrui.Name = "rdoBunrui"
        rdoBunrui.Size = New System.Drawing.Size(88, 16)
        rdoBunrui.TabIndex = 3
        rdoBunrui.Text = "検索分類名"
        '
        'rdoDaigaku
        '
        rdoDaigaku.BackColor = System.Drawing.Color.Transparent
        rdoDaigaku.Checked = True
        rdoDaigaku.Cursor = System.Windows.Forms.Cursors.Hand
        rdoDaigaku.Location = New System.Drawing.Point(8, 16)
        rdoDaigaku.Name = "rdoDaigaku"
        rdoDaigaku.Size = New System.Drawing.Size(88, 16)
        rdoDaigaku.TabIndex = 0
        rdoDaigaku.TabStop = True
        rdoDaigaku.Text = "大学･学部"
        rdoDaigaku.UseVisualStyleBackColor = False
        '
        'rdoMondai
        '
        rdoMondai.BackColor = System.Drawing.Color.Transparent
        rdoMondai.Cursor = System.Windows.Forms.Cursors.Hand
        rdoMondai.Location = New System.Drawing.Point(8, 32)
        rdoMondai.Name = "rdoMondai"
        rdoMondai.Size = New System.Drawing.Size(88, 16)
        rdoMondai.TabIndex = 1
        rdoMondai.Text = "問題文"
        rdoMondai.UseVisualStyleBackColor = False
        '
        'rdoMemo
        '
        rdoMemo.BackColor = System.Drawing.Color.Transparent
        rdoMemo.Cursor = System.Windows.Forms.Cursors.Hand
        rdoMemo.Location = New System.Drawing.Point(8, 48)
        rdoMemo.Name = "rdoMemo"
        rdoMemo.Size = New System.Drawing.Size(88, 16)
        rdoMemo.TabIndex = 2
        rdoMemo.Text = "メモ・備考"
        rdoMemo.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel5.Controls.Add(Me.btnJKBack2)
        Panel5.Controls.Add(Me.btnClearJoken2)
        Panel5.Controls.Add(Me.PictureBox4)
        Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Panel5.Location = New System.Drawing.Point(0, 0)
        Panel5.Margin = New System.Windows.Forms.Padding(2)
        Panel5.Name = "Panel5"
        Panel5.Size = New System.Drawing.Size(216, 24)
        Panel5.TabIndex = 7
        '
        'btnJKBack2
        '
        btnJKBack2.BackColor = System.Drawing.Color.Transparent
        btnJKBack2.BackgroundImage = CType(resources.GetObject("btnJKBack2.BackgroundImage"), System.Drawing.Image)
        btnJKBack2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnJKBack2.Cursor = System.Windows.Forms.Cursors.Hand
        btnJKBack2.Dock = System.Windows.Forms.DockStyle.Right
        btnJKBack2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        btnJKBack2.Location = New System.Drawing.Point(106, 0)
        btnJKBack2.Margin = New System.Windows.Forms.Padding(2)
        btnJKBack2.Name = "btnJKBack2"
        btnJKBack2.Size = New System.Drawing.Size(44, 20)
        btnJKBack2.TabIndex = 0
        btnJKBack2.UseVisualStyleBackColor = False
        '
        'btnClearJoken2
        '
        btnClearJoken2.BackColor = System.Drawing.Color.Transparent
        btnClearJoken2.BackgroundImage = CType(resources.GetObject("btnClearJoken2.BackgroundImage"), System.Drawing.Image)
        btnClearJoken2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnClearJoken2.Cursor = System.Windows.Forms.Cursors.Hand
        btnClearJoken2.Dock = System.Windows.Forms.DockStyle.Right
        btnClearJoken2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        btnClearJoken2.Location = New System.Drawing.Point(150, 0)
        btnClearJoken2.Margin = New System.Windows.Forms.Padding(2)
        btnClearJoken2.Name = "btnClearJoken2"
        btnClearJoken2.Size = New System.Drawing.Size(62, 20)
        btnClearJoken2.TabIndex = 1
        btnClearJoken2.UseVisualStyleBackColor = False
        '
        'PictureBox4
        '
        PictureBox4.BackColor = System.Drawing.Color.Transparent
        PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
        PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PictureBox4.Location = New System.Drawing.Point(8, 1)
        PictureBox4.Margin = New System.Windows.Forms.Padding(2)
        PictureBox4.Name = "PictureBox4"
        PictureBox4.Size = New System.Drawing.Size(84, 18)
        PictureBox4.TabIndex = 12
        PictureBox4.TabStop = False
        '
        'PanelRight
        '
        PanelRight.Controls.Add(Me.PanelRightBtm)
        PanelRight.Controls.Add(Me.PanelRightTop)
        PanelRight.Dock = System.Windows.Forms.DockStyle.Right
        PanelRight.Location = New System.Drawing.Point(652, 0)
        PanelRight.Margin = New System.Windows.Forms.Padding(2)
        PanelRight.Name = "PanelRight"
        PanelRight.Size = New System.Drawing.Size(364, 641)
        PanelRight.TabIndex = 6
        '
        'PanelRightBtm
        '
        PanelRightBtm.BackColor = System.Drawing.Color.Silver
        PanelRightBtm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        PanelRightBtm.Controls.Add(Me.btnSizeKaniHyouji)
        PanelRightBtm.Controls.Add(Me.btnLockKaniHyouji)
        PanelRightBtm.Controls.Add(Me.TabCtrPreview)
        PanelRightBtm.Controls.Add(Me.txtPreTitle)
        PanelRightBtm.Controls.Add(Me.lblTitleKanihyouji)
        PanelRightBtm.Controls.Add(Me.rtxtKaniHyouji)
        PanelRightBtm.Dock = System.Windows.Forms.DockStyle.Fill
        PanelRightBtm.Location = New System.Drawing.Point(0, 24)
        PanelRightBtm.Margin = New System.Windows.Forms.Padding(2)
        PanelRightBtm.Name = "PanelRightBtm"
        PanelRightBtm.Size = New System.Drawing.Size(364, 617)
        PanelRightBtm.TabIndex = 1
        '
        'btnSizeKaniHyouji
        '
        btnSizeKaniHyouji.BackColor = System.Drawing.Color.Transparent
        btnSizeKaniHyouji.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnSizeKaniHyouji.Cursor = System.Windows.Forms.Cursors.Hand
        btnSizeKaniHyouji.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        btnSizeKaniHyouji.Location = New System.Drawing.Point(314, 28)
        btnSizeKaniHyouji.Margin = New System.Windows.Forms.Padding(2)
        btnSizeKaniHyouji.Name = "btnSizeKaniHyouji"
        btnSizeKaniHyouji.Size = New System.Drawing.Size(20, 20)
        btnSizeKaniHyouji.TabIndex = 3
        btnSizeKaniHyouji.UseVisualStyleBackColor = False
        '
        'btnLockKaniHyouji
        '
        btnLockKaniHyouji.BackColor = System.Drawing.Color.Transparent
        btnLockKaniHyouji.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnLockKaniHyouji.Cursor = System.Windows.Forms.Cursors.Hand
        btnLockKaniHyouji.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        btnLockKaniHyouji.Location = New System.Drawing.Point(334, 28)
        btnLockKaniHyouji.Margin = New System.Windows.Forms.Padding(2)
        btnLockKaniHyouji.Name = "btnLockKaniHyouji"
        btnLockKaniHyouji.Size = New System.Drawing.Size(20, 20)
        btnLockKaniHyouji.TabIndex = 4
        btnLockKaniHyouji.UseVisualStyleBackColor = False
        '
        'TabCtrPreview
        '
        TabCtrPreview.Controls.Add(Me.TabPage9)
        TabCtrPreview.Controls.Add(Me.TabPage10)
        TabCtrPreview.Cursor = System.Windows.Forms.Cursors.Hand
        TabCtrPreview.Dock = System.Windows.Forms.DockStyle.Bottom
        TabCtrPreview.HotTrack = True
        TabCtrPreview.ItemSize = New System.Drawing.Size(176, 20)
        TabCtrPreview.Location = New System.Drawing.Point(0, 237)
        TabCtrPreview.Margin = New System.Windows.Forms.Padding(2)
        TabCtrPreview.Name = "TabCtrPreview"
        TabCtrPreview.SelectedIndex = 0
        TabCtrPreview.Size = New System.Drawing.Size(360, 376)
        TabCtrPreview.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        TabCtrPreview.TabIndex = 0
        TabCtrPreview.Visible = False
        '
        'TabPage9
        '
        TabPage9.BackColor = System.Drawing.Color.Silver
        TabPage9.Controls.Add(Me.btnLockBikou)
        TabPage9.Controls.Add(Me.txtBikou)
        TabPage9.Controls.Add(Me.lblBikou)
        TabPage9.Controls.Add(Me.lblMdsiBunrui4)
        TabPage9.Controls.Add(Me.txtBunrui4)
        TabPage9.Controls.Add(Me.txtBunrui8)
        TabPage9.Controls.Add(Me.lblMdsiBunrui8)
        TabPage9.Controls.Add(Me.lblMdsiBunrui7)
        TabPage9.Controls.Add(Me.lblMdsiBunrui3)
        TabPage9.Controls.Add(Me.txtBunrui3)
        TabPage9.Controls.Add(Me.txtBunrui7)
        TabPage9.Controls.Add(Me.txtBunrui2)
        TabPage9.Controls.Add(Me.txtBunrui6)
        TabPage9.Controls.Add(Me.lblMdsiBunrui6)
        TabPage9.Controls.Add(Me.lblMdsiBunrui2)
        TabPage9.Controls.Add(Me.txtBunrui1)
        TabPage9.Controls.Add(Me.lblMdsiBunrui5)
        TabPage9.Controls.Add(Me.lblMdsiBunrui1)
        TabPage9.Controls.Add(Me.txtBunrui5)
        TabPage9.Controls.Add(Me.txtKaitoHousiki)
        TabPage9.Controls.Add(Me.txtNanido)
        TabPage9.Controls.Add(Me.lblMdsiKaitou)
        TabPage9.Controls.Add(Me.lblMdsiNanido)
        TabPage9.Controls.Add(Me.txtGakubu)
        TabPage9.Controls.Add(Me.lblGakka)
        TabPage9.Controls.Add(Me.txtNittei)
        TabPage9.Controls.Add(Me.lblNittei)
        TabPage9.Controls.Add(Me.lblCopyright)
        TabPage9.Cursor = System.Windows.Forms.Cursors.Default
        TabPage9.Location = New System.Drawing.Point(4, 24)
        TabPage9.Margin = New System.Windows.Forms.Padding(2)
        TabPage9.Name = "TabPage9"
        TabPage9.Size = New System.Drawing.Size(352, 348)
        TabPage9.TabIndex = 0
        TabPage9.Text = "試験情報"
        '
        'btnLockBikou
        '
        btnLockBikou.BackColor = System.Drawing.Color.Transparent
        btnLockBikou.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnLockBikou.Cursor = System.Windows.Forms.Cursors.Hand
        btnLockBikou.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        btnLockBikou.Location = New System.Drawing.Point(325, 259)
        btnLockBikou.Margin = New System.Windows.Forms.Padding(2)
        btnLockBikou.Name = "btnLockBikou"
        btnLockBikou.Size = New System.Drawing.Size(20, 20)
        btnLockBikou.TabIndex = 25
        btnLockBikou.UseVisualStyleBackColor = False
        '
        'txtBikou
        '
        txtBikou.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        txtBikou.BackColor = System.Drawing.Color.White
        txtBikou.Location = New System.Drawing.Point(8, 279)
        txtBikou.Margin = New System.Windows.Forms.Padding(2)
        txtBikou.MaxLength = 5000
        txtBikou.Multiline = True
        txtBikou.Name = "txtBikou"
        txtBikou.ReadOnly = True
        txtBikou.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        txtBikou.Size = New System.Drawing.Size(337, 43)
        txtBikou.TabIndex = 26
        '
        'lblBikou
        '
        lblBikou.AutoSize = True
        lblBikou.FlatStyle = System.Windows.Forms.FlatStyle.System
        lblBikou.Location = New System.Drawing.Point(6, 263)
        lblBikou.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lblBikou.Name = "lblBikou"
        lblBikou.Size = New System.Drawing.Size(29, 12)
        lblBikou.TabIndex = 24
        lblBikou.Text = "備考"
        '
        'lblMdsiBunrui4
        '
        lblMdsiBunrui4.AutoSize = True
        lblMdsiBunrui4.FlatStyle = System.Windows.Forms.FlatStyle.System
        lblMdsiBunrui4.Location = New System.Drawing.Point(6, 232)
        lblMdsiBunrui4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lblMdsiBunrui4.Name = "lblMdsiBunrui4"
        lblMdsiBunrui4.Size = New System.Drawing.Size(37, 12)
        lblMdsiBunrui4.TabIndex = 20
        lblMdsiBunrui4.Text = "分類４"
        '
        'txtBunrui4
        '
        txtBunrui4.BackColor = System.Drawing.Color.WhiteSmoke
        txtBunrui4.Location = New System.Drawing.Point(43, 229)
        txtBunrui4.Margin = New System.Windows.Forms.Padding(2)
        txtBunrui4.Name = "txtBunrui4"
        txtBunrui4.ReadOnly = True
        txtBunrui4.Size = New System.Drawing.Size(128, 19)
        txtBunrui4.TabIndex = 21
        '
        'txtBunrui8
        '
        txtBunrui8.BackColor = System.Drawing.Color.WhiteSmoke
        txtBunrui8.Location = New System.Drawing.Point(217, 229)
        txtBunrui8.Margin = New System.Windows.Forms.Padding(2)
        txtBunrui8.Name = "txtBunrui8"
        txtBunrui8.ReadOnly = True
        txtBunrui8.Size = New System.Drawing.Size(128, 19)
        txtBunrui8.TabIndex = 23
        '
        'lblMdsiBunrui8
        '
        lblMdsiBunrui8.AutoSize = True
        lblMdsiBunrui8.FlatStyle = System.Windows.Forms.FlatStyle.System
        lblMdsiBunrui8.Location = New System.Drawing.Point(180, 232)
        lblMdsiBunrui8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lblMdsiBunrui8.Name = "lblMdsiBunrui8"
        lblMdsiBunrui8.Size = New System.Drawing.Size(37, 12)
        lblMdsiBunrui8.TabIndex = 22
        lblMdsiBunrui8.Text = "分類８"
        '
        'lblMdsiBunrui7
        '
        lblMdsiBunrui7.AutoSize = True
        lblMdsiBunrui7.FlatStyle = System.Windows.Forms.FlatStyle.System
        lblMdsiBunrui7.Location = New System.Drawing.Point(180, 210)
        lblMdsiBunrui7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lblMdsiBunrui7.Name = "lblMdsiBunrui7"
        lblMdsiBunrui7.Size = New System.Drawing.Size(37, 12)
        lblMdsiBunrui7.TabIndex = 18
        lblMdsiBunrui7.Text = "分類７"
        '
        'lblMdsiBunrui3
        '
        lblMdsiBunrui3.AutoSize = True
        lblMdsiBunrui3.FlatStyle = System.Windows.Forms.FlatStyle.System
        lblMdsiBunrui3.Location = New System.Drawing.Point(6, 210)
        lblMdsiBunrui3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lblMdsiBunrui3.Name = "lblMdsiBunrui3"
        lblMdsiBunrui3.Size = New System.Drawing.Size(37, 12)
        lblMdsiBunrui3.TabIndex = 16
        lblMdsiBunrui3.Text = "分類３"
        '
        'txtBunrui3
        '
        txtBunrui3.BackColor = System.Drawing.Color.WhiteSmoke
        txtBunrui3.Location = New System.Drawing.Point(43, 207)
        txtBunrui3.Margin = New System.Windows.Forms.Padding(2)
        txtBunrui3.Name = "txtBunrui3"
        txtBunrui3.ReadOnly = True
        txtBunrui3.Size = New System.Drawing.Size(128, 19)
        txtBunrui3.TabIndex = 17
        '
        'txtBunrui7
        '
        txtBunrui7.BackColor = System.Drawing.Color.WhiteSmoke
        txtBunrui7.Location = New System.Drawing.Point(217, 207)
        txtBunrui7.Margin = New System.Windows.Forms.Padding(2)
        txtBunrui7.Name = "txtBunrui7"
        txtBunrui7.ReadOnly = True
        txtBunrui7.Size = New System.Drawing.Size(128, 19)
        txtBunrui7.TabIndex = 19
        '
        'txtBunrui2
        '
        txtBunrui2.BackColor = System.Drawing.Color.WhiteSmoke
        txtBunrui2.Location = New System.Drawing.Point(43, 185)
        txtBunrui2.Margin = New System.Windows.Forms.Padding(2)
        txtBunrui2.Name = "txtBunrui2"
        txtBunrui2.ReadOnly = True
        txtBunrui2.Size = New System.Drawing.Size(128, 19)
        txtBunrui2.TabIndex = 13
        '
        'txtBunrui6
        '
        txtBunrui6.BackColor = System.Drawing.Color.WhiteSmoke
        txtBunrui6.Location = New System.Drawing.Point(217, 185)
        txtBunrui6.Margin = New System.Windows.Forms.Padding(2)
        txtBunrui6.Name = "txtBunrui6"
        txtBunrui6.ReadOnly = True
        txtBunrui6.Size = New System.Drawing.Size(128, 19)
        txtBunrui6.TabIndex = 15
        '
        'lblMdsiBunrui6
        '
        lblMdsiBunrui6.AutoSize = True
        lblMdsiBunrui6.FlatStyle = System.Windows.Forms.FlatStyle.System
        lblMdsiBunrui6.Location = New System.Drawing.Point(180, 188)
        lblMdsiBunrui6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lblMdsiBunrui6.Name = "lblMdsiBunrui6"
        lblMdsiBunrui6.Size = New System.Drawing.Size(37, 12)
        lblMdsiBunrui6.TabIndex = 14
        lblMdsiBunrui6.Text = "分類６"
        '
        'lblMdsiBunrui2
        '
        lblMdsiBunrui2.AutoSize = True
        lblMdsiBunrui2.FlatStyle = System.Windows.Forms.FlatStyle.System
        lblMdsiBunrui2.Location = New System.Drawing.Point(6, 188)
        lblMdsiBunrui2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lblMdsiBunrui2.Name = "lblMdsiBunrui2"
        lblMdsiBunrui2.Size = New System.Drawing.Size(37, 12)
        lblMdsiBunrui2.TabIndex = 12
        lblMdsiBunrui2.Text = "分類２"
        '
        'txtBunrui1
        '
        txtBunrui1.BackColor = System.Drawing.Color.WhiteSmoke
        txtBunrui1.Location = New System.Drawing.Point(43, 163)
        txtBunrui1.Margin = New System.Windows.Forms.Padding(2)
        txtBunrui1.Name = "txtBunrui1"
        txtBunrui1.ReadOnly = True
        txtBunrui1.Size = New System.Drawing.Size(128, 19)
        txtBunrui1.TabIndex = 9
        '
        'lblMdsiBunrui5
        '
        lblMdsiBunrui5.AutoSize = True
        lblMdsiBunrui5.FlatStyle = System.Windows.Forms.FlatStyle.System
        lblMdsiBunrui5.Location = New System.Drawing.Point(180, 166)
        lblMdsiBunrui5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lblMdsiBunrui5.Name = "lblMdsiBunrui5"
        lblMdsiBunrui5.Size = New System.Drawing.Size(37, 12)
        lblMdsiBunrui5.TabIndex = 10
        lblMdsiBunrui5.Text = "分類５"
        '
        'lblMdsiBunrui1
        '
        lblMdsiBunrui1.AutoSize = True
        lblMdsiBunrui1.FlatStyle = System.Windows.Forms.FlatStyle.System
        lblMdsiBunrui1.Location = New System.Drawing.Point(6, 166)
        lblMdsiBunrui1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lblMdsiBunrui1.Name = "lblMdsiBunrui1"
        lblMdsiBunrui1.Size = New System.Drawing.Size(37, 12)
        lblMdsiBunrui1.TabIndex = 8
        lblMdsiBunrui1.Text = "分類１"
        '
        'txtBunrui5
        '
        txtBunrui5.BackColor = System.Drawing.Color.WhiteSmoke
        txtBunrui5.Location = New System.Drawing.Point(217, 163)
        txtBunrui5.Margin = New System.Windows.Forms.Padding(2)
        txtBunrui5.Name = "txtBunrui5"
        txtBunrui5.ReadOnly = True
        txtBunrui5.Size = New System.Drawing.Size(128, 19)
        txtBunrui5.TabIndex = 11
        '
        'txtKaitoHousiki
        '
        txtKaitoHousiki.BackColor = System.Drawing.Color.WhiteSmoke
        txtKaitoHousiki.Location = New System.Drawing.Point(209, 139)
        txtKaitoHousiki.Margin = New System.Windows.Forms.Padding(2)
        txtKaitoHousiki.Name = "txtKaitoHousiki"
        txtKaitoHousiki.ReadOnly = True
        txtKaitoHousiki.Size = New System.Drawing.Size(136, 19)
        txtKaitoHousiki.TabIndex = 7
        '
        'txtNanido
        '
        txtNanido.BackColor = System.Drawing.Color.WhiteSmoke
        txtNanido.Location = New System.Drawing.Point(43, 139)
        txtNanido.Margin = New System.Windows.Forms.Padding(2)
        txtNanido.Name = "txtNanido"
        txtNanido.ReadOnly = True
        txtNanido.Size = New System.Drawing.Size(72, 19)
        txtNanido.TabIndex = 5
        '
        'lblMdsiKaitou
        '
        lblMdsiKaitou.AutoSize = True
        lblMdsiKaitou.FlatStyle = System.Windows.Forms.FlatStyle.System
        lblMdsiKaitou.Location = New System.Drawing.Point(152, 142)
        lblMdsiKaitou.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lblMdsiKaitou.Name = "lblMdsiKaitou"
        lblMdsiKaitou.Size = New System.Drawing.Size(53, 12)
        lblMdsiKaitou.TabIndex = 6
        lblMdsiKaitou.Text = "解答方式"
        '
        'lblMdsiNanido
        '
        lblMdsiNanido.AutoSize = True
        lblMdsiNanido.FlatStyle = System.Windows.Forms.FlatStyle.System
        lblMdsiNanido.Location = New System.Drawing.Point(6, 142)
        lblMdsiNanido.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lblMdsiNanido.Name = "lblMdsiNanido"
        lblMdsiNanido.Size = New System.Drawing.Size(41, 12)
        lblMdsiNanido.TabIndex = 4
        lblMdsiNanido.Text = "難易度"
        '
        'txtGakubu
        '
        txtGakubu.BackColor = System.Drawing.Color.WhiteSmoke
        txtGakubu.Location = New System.Drawing.Point(8, 84)
        txtGakubu.Margin = New System.Windows.Forms.Padding(2)
        txtGakubu.Multiline = True
        txtGakubu.Name = "txtGakubu"
        txtGakubu.ReadOnly = True
        txtGakubu.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        txtGakubu.Size = New System.Drawing.Size(337, 45)
        txtGakubu.TabIndex = 3
        '
        'lblGakka
        '
        lblGakka.AutoSize = True
        lblGakka.FlatStyle = System.Windows.Forms.FlatStyle.System
        lblGakka.Location = New System.Drawing.Point(6, 68)
        lblGakka.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lblGakka.Name = "lblGakka"
        lblGakka.Size = New System.Drawing.Size(91, 12)
        lblGakka.TabIndex = 2
        lblGakka.Text = "学部・学科(詳細)"
        '
        'txtNittei
        '
        txtNittei.BackColor = System.Drawing.Color.WhiteSmoke
        txtNittei.Location = New System.Drawing.Point(8, 28)
        txtNittei.Margin = New System.Windows.Forms.Padding(2)
        txtNittei.Multiline = True
        txtNittei.Name = "txtNittei"
        txtNittei.ReadOnly = True
        txtNittei.Size = New System.Drawing.Size(337, 30)
        txtNittei.TabIndex = 1
        '
        'lblNittei
        '
        lblNittei.AutoSize = True
        lblNittei.FlatStyle = System.Windows.Forms.FlatStyle.System
        lblNittei.Location = New System.Drawing.Point(6, 12)
        lblNittei.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lblNittei.Name = "lblNittei"
        lblNittei.Size = New System.Drawing.Size(91, 12)
        lblNittei.TabIndex = 0
        lblNittei.Text = "日程・方式(詳細)"
        '
        'lblCopyright
        '
        lblCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblCopyright.AutoSize = True
        lblCopyright.FlatStyle = System.Windows.Forms.FlatStyle.System
        lblCopyright.Location = New System.Drawing.Point(63, 330)
        lblCopyright.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lblCopyright.Name = "lblCopyright"
        lblCopyright.Size = New System.Drawing.Size(275, 12)
        lblCopyright.TabIndex = 27
        lblCopyright.Text = "Copyright(C)1995-20xx Contoso Learning. Inc."
        '
        'TabPage10
        '
        TabPage10.BackColor = System.Drawing.Color.Silver
        TabPage10.Controls.Add(Me.btnLockMemo)
        TabPage10.Controls.Add(Me.lblCopyright2)
        TabPage10.Controls.Add(Me.txtMemo)
        TabPage10.Controls.Add(Me.lblMemo)
        TabPage10.Cursor = System.Windows.Forms.Cursors.Default
        TabPage10.Location = New System.Drawing.Point(4, 24)
        TabPage10.Margin = New System.Windows.Forms.Padding(2)
        TabPage10.Name = "TabPage10"
        TabPage10.Size = New System.Drawing.Size(352, 348)
        TabPage10.TabIndex = 1
        TabPage10.Text = "メモ"
        '
        'btnLockMemo
        '
        btnLockMemo.BackColor = System.Drawing.Color.Transparent
        btnLockMemo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnLockMemo.Cursor = System.Windows.Forms.Cursors.Hand
        btnLockMemo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        btnLockMemo.Location = New System.Drawing.Point(325, 12)
        btnLockMemo.Margin = New System.Windows.Forms.Padding(2)
        btnLockMemo.Name = "btnLockMemo"
        btnLockMemo.Size = New System.Drawing.Size(20, 20)
        btnLockMemo.TabIndex = 59
        btnLockMemo.UseVisualStyleBackColor = False
        '
        'lblCopyright2
        '
        lblCopyright2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblCopyright2.AutoSize = True
        lblCopyright2.FlatStyle = System.Windows.Forms.FlatStyle.System
        lblCopyright2.Location = New System.Drawing.Point(63, 330)
        lblCopyright2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lblCopyright2.Name = "lblCopyright2"
        lblCopyright2.Size = New System.Drawing.Size(275, 12)
        lblCopyright2.TabIndex = 58
        lblCopyright2.Text = "Copyright(C)1995-20xx Contoso Learning. Inc."
        '
        'txtMemo
        '
        txtMemo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        txtMemo.BackColor = System.Drawing.Color.White
        txtMemo.Location = New System.Drawing.Point(8, 32)
        txtMemo.Margin = New System.Windows.Forms.Padding(2)
        txtMemo.MaxLength = 5000
        txtMemo.Multiline = True
        txtMemo.Name = "txtMemo"
        txtMemo.ReadOnly = True
        txtMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        txtMemo.Size = New System.Drawing.Size(337, 290)
        txtMemo.TabIndex = 57
        txtMemo.Text = "TextBox1"
        '
        'lblMemo
        '
        lblMemo.AutoSize = True
        lblMemo.FlatStyle = System.Windows.Forms.FlatStyle.System
        lblMemo.Location = New System.Drawing.Point(6, 16)
        lblMemo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lblMemo.Name = "lblMemo"
        lblMemo.Size = New System.Drawing.Size(22, 12)
        lblMemo.TabIndex = 44
        lblMemo.Text = "メモ"
        '
        'txtPreTitle
        '
        txtPreTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        txtPreTitle.Dock = System.Windows.Forms.DockStyle.Top
        txtPreTitle.Location = New System.Drawing.Point(0, 0)
        txtPreTitle.Margin = New System.Windows.Forms.Padding(2)
        txtPreTitle.Multiline = True
        txtPreTitle.Name = "txtPreTitle"
        txtPreTitle.ReadOnly = True
        txtPreTitle.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        txtPreTitle.Size = New System.Drawing.Size(360, 22)
        txtPreTitle.TabIndex = 0
        '
        'lblTitleKanihyouji
        '
        lblTitleKanihyouji.FlatStyle = System.Windows.Forms.FlatStyle.System
        lblTitleKanihyouji.Location = New System.Drawing.Point(6, 32)
        lblTitleKanihyouji.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lblTitleKanihyouji.Name = "lblTitleKanihyouji"
        lblTitleKanihyouji.Size = New System.Drawing.Size(96, 16)
        lblTitleKanihyouji.TabIndex = 1
        lblTitleKanihyouji.Text = "問題簡易表示"
        '
        'rtxtKaniHyouji
        '
        rtxtKaniHyouji.AgreementWord = False
        rtxtKaniHyouji.BackColor = System.Drawing.Color.White
        rtxtKaniHyouji.ContextMenuStrip = Me.ContextMenu_KaniHyouji
        rtxtKaniHyouji.Location = New System.Drawing.Point(8, 48)
        rtxtKaniHyouji.Margin = New System.Windows.Forms.Padding(2)
        rtxtKaniHyouji.MaxLength = 32767
        rtxtKaniHyouji.Name = "rtxtKaniHyouji"
        rtxtKaniHyouji.ReadOnly = True
        rtxtKaniHyouji.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        rtxtKaniHyouji.Size = New System.Drawing.Size(346, 252)
        rtxtKaniHyouji.TabIndex = 6
        rtxtKaniHyouji.Text = ""
        '
        'ContextMenu_KaniHyouji
        '
        ContextMenu_KaniHyouji.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.conMenuKaniHyouji_Undo, Me.ToolStripSeparator1, Me.conMenuKaniHyouji_Cut, Me.conMenuKaniHyouji_Copy, Me.conMenuKaniHyouji_Paste, Me.conMenuKaniHyouji_Delete, Me.ToolStripSeparator2, Me.conMenuKaniHyouji_SelectAll})
        ContextMenu_KaniHyouji.Name = "ContextMenu_KaniHyouji"
        ContextMenu_KaniHyouji.Size = New System.Drawing.Size(155, 148)
        '
        'conMenuKaniHyouji_Undo
        '
        conMenuKaniHyouji_Undo.Name = "conMenuKaniHyouji_Undo"
        conMenuKaniHyouji_Undo.Size = New System.Drawing.Size(154, 22)
        conMenuKaniHyouji_Undo.Text = "元に戻す(&U)"
        '
        'ToolStripSeparator1
        '
        ToolStripSeparator1.Name = "ToolStripSeparator1"
        ToolStripSeparator1.Size = New System.Drawing.Size(151, 6)
        '
        'conMenuKaniHyouji_Cut
        '
        conMenuKaniHyouji_Cut.Name = "conMenuKaniHyouji_Cut"
        conMenuKaniHyouji_Cut.Size = New System.Drawing.Size(154, 22)
        conMenuKaniHyouji_Cut.Text = "切り取り(&T)"
        '
        'conMenuKaniHyouji_Copy
        '
        conMenuKaniHyouji_Copy.Name = "conMenuKaniHyouji_Copy"
        conMenuKaniHyouji_Copy.Size = New System.Drawing.Size(154, 22)
        conMenuKaniHyouji_Copy.Text = "コピー(&C)"
        '
        'conMenuKaniHyouji_Paste
        '
        conMenuKaniHyouji_Paste.Name = "conMenuKaniHyouji_Paste"
        conMenuKaniHyouji_Paste.Size = New System.Drawing.Size(154, 22)
        conMenuKaniHyouji_Paste.Text = "貼り付け(&P)"
        '
        'conMenuKaniHyouji_Delete
        '
        conMenuKaniHyouji_Delete.Name = "conMenuKaniHyouji_Delete"
        conMenuKaniHyouji_Delete.Size = New System.Drawing.Size(154, 22)
        conMenuKaniHyouji_Delete.Text = "削除(&D)"
        '
        'ToolStripSeparator2
        '
        ToolStripSeparator2.Name = "ToolStripSeparator2"
        ToolStripSeparator2.Size = New System.Drawing.Size(151, 6)
        '
        'conMenuKaniHyouji_SelectAll
        '
        conMenuKaniHyouji_SelectAll.Name = "conMenuKaniHyouji_SelectAll"
        conMenuKaniHyouji_SelectAll.Size = New System.Drawing.Size(154, 22)
        conMenuKaniHyouji_SelectAll.Text = "すべて選択(&A)"
        '
        'PanelRightTop
        '
        PanelRightTop.BackgroundImage = CType(resources.GetObject("PanelRightTop.BackgroundImage"), System.Drawing.Image)
        PanelRightTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PanelRightTop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        PanelRightTop.Controls.Add(Me.btnListenSound)
        PanelRightTop.Controls.Add(Me.btnDispPDF)
        PanelRightTop.Controls.Add(Me.btnDispText)
        PanelRightTop.Controls.Add(Me.btnDispWpAppAll)
        PanelRightTop.Controls.Add(Me.btnDispWpApp)
        PanelRightTop.Controls.Add(Me.btnDispWpAppAns)
        PanelRightTop.Controls.Add(Me.btnDispInfo)
        PanelRightTop.Dock = System.Windows.Forms.DockStyle.Top
        PanelRightTop.Location = New System.Drawing.Point(0, 0)
        PanelRightTop.Margin = New System.Windows.Forms.Padding(2)
        PanelRightTop.Name = "PanelRightTop"
        PanelRightTop.Size = New System.Drawing.Size(364, 24)
        PanelRightTop.TabIndex = 0
        '
        'btnListenSound
        '
        btnListenSound.BackColor = System.Drawing.Color.Transparent
        btnListenSound.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnListenSound.Cursor = System.Windows.Forms.Cursors.Hand
        btnListenSound.Dock = System.Windows.Forms.DockStyle.Right
        btnListenSound.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        btnListenSound.Location = New System.Drawing.Point(10, 0)
        btnListenSound.Margin = New System.Windows.Forms.Padding(2)
        btnListenSound.Name = "btnListenSound"
        btnListenSound.Size = New System.Drawing.Size(50, 20)
        btnListenSound.TabIndex = 0
        btnListenSound.UseVisualStyleBackColor = False
        btnListenSound.Visible = False
        '
        'btnDispPDF
        '
        btnDispPDF.BackColor = System.Drawing.Color.Transparent
        btnDispPDF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnDispPDF.Cursor = System.Windows.Forms.Cursors.Hand
        btnDispPDF.Dock = System.Windows.Forms.DockStyle.Right
        btnDispPDF.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        btnDispPDF.Location = New System.Drawing.Point(60, 0)
        btnDispPDF.Margin = New System.Windows.Forms.Padding(2)
        btnDispPDF.Name = "btnDispPDF"
        btnDispPDF.Size = New System.Drawing.Size(50, 20)
        btnDispPDF.TabIndex = 1
        btnDispPDF.UseVisualStyleBackColor = False
        '
        'btnDispText
        '
        btnDispText.BackColor = System.Drawing.Color.Transparent
        btnDispText.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnDispText.Cursor = System.Windows.Forms.Cursors.Hand
        btnDispText.Dock = System.Windows.Forms.DockStyle.Right
        btnDispText.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        btnDispText.Location = New System.Drawing.Point(110, 0)
        btnDispText.Margin = New System.Windows.Forms.Padding(2)
        btnDispText.Name = "btnDispText"
        btnDispText.Size = New System.Drawing.Size(50, 20)
        btnDispText.TabIndex = 2
        btnDispText.UseVisualStyleBackColor = False
        '
        'btnDispWpAppAll
        '
        btnDispWpAppAll.BackColor = System.Drawing.Color.Transparent
        btnDispWpAppAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnDispWpAppAll.Cursor = System.Windows.Forms.Cursors.Hand
        btnDispWpAppAll.Dock = System.Windows.Forms.DockStyle.Right
        btnDispWpAppAll.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        btnDispWpAppAll.Location = New System.Drawing.Point(160, 0)
        btnDispWpAppAll.Margin = New System.Windows.Forms.Padding(2)
        btnDispWpAppAll.Name = "btnDispWpAppAll"
        btnDispWpAppAll.Size = New System.Drawing.Size(50, 20)
        btnDispWpAppAll.TabIndex = 3
        btnDispWpAppAll.UseVisualStyleBackColor = False
        '
        'btnDispWpApp
        '
        btnDispWpApp.BackColor = System.Drawing.Color.Transparent
        btnDispWpApp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnDispWpApp.Cursor = System.Windows.Forms.Cursors.Hand
        btnDispWpApp.Dock = System.Windows.Forms.DockStyle.Right
        btnDispWpApp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        btnDispWpApp.Location = New System.Drawing.Point(210, 0)
        btnDispWpApp.Margin = New System.Windows.Forms.Padding(2)
        btnDispWpApp.Name = "btnDispWpApp"
        btnDispWpApp.Size = New System.Drawing.Size(50, 20)
        btnDispWpApp.TabIndex = 4
        btnDispWpApp.UseVisualStyleBackColor = False
        '
        'btnDispWpAppAns
        '
        btnDispWpAppAns.BackColor = System.Drawing.Color.Transparent
        btnDispWpAppAns.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnDispWpAppAns.Cursor = System.Windows.Forms.Cursors.Hand
        btnDispWpAppAns.Dock = System.Windows.Forms.DockStyle.Right
        btnDispWpAppAns.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        btnDispWpAppAns.Location = New System.Drawing.Point(260, 0)
        btnDispWpAppAns.Margin = New System.Windows.Forms.Padding(2)
        btnDispWpAppAns.Name = "btnDispWpAppAns"
        btnDispWpAppAns.Size = New System.Drawing.Size(50, 20)
        btnDispWpAppAns.TabIndex = 5
        btnDispWpAppAns.UseVisualStyleBackColor = False
        '
        'btnDispInfo
        '
        btnDispInfo.BackColor = System.Drawing.Color.Transparent
        btnDispInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btnDispInfo.Cursor = System.Windows.Forms.Cursors.Hand
        btnDispInfo.Dock = System.Windows.Forms.DockStyle.Right
        btnDispInfo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        btnDispInfo.Location = New System.Drawing.Point(310, 0)
        btnDispInfo.Margin = New System.Windows.Forms.Padding(2)
        btnDispInfo.Name = "btnDispInfo"
        btnDispInfo.Size = New System.Drawing.Size(50, 20)
        btnDispInfo.TabIndex = 6
        btnDispInfo.UseVisualStyleBackColor = False
        '
        'PanelMid
        '
        PanelMid.Controls.Add(Me.PanelMidBtm)
        PanelMid.Controls.Add(Me.splMidMid)
        PanelMid.Controls.Add(Me.PanelMidTop)
        PanelMid.Dock = System.Windows.Forms.DockStyle.Fill
        PanelMid.Location = New System.Drawing.Point(216, 0)
        PanelMid.Margin = New System.Windows.Forms.Padding(2)
        PanelMid.Name = "PanelMid"
        PanelMid.Size = New System.Drawing.Size(424, 641)
        PanelMid.TabIndex = 8
        '
        'PanelMidBtm
        '
        PanelMidBtm.Controls.Add(Me.dgWel)
    End Sub

End Class
