Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("コード/年度/大学")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("コード/年度/大学")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("日付", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2})
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("コード/年度/大学")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("コード/年度/大学")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("日付", New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode5})
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("履歴", New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode6})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuFile = New System.Windows.Forms.MenuItem
        Me.MenuFOpenPDF = New System.Windows.Forms.MenuItem
        Me.MenuFOpenWord = New System.Windows.Forms.MenuItem
        Me.MenuFOpenIchitaro = New System.Windows.Forms.MenuItem
        Me.MenuFOpenText = New System.Windows.Forms.MenuItem
        Me.MenuFOpenLib = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MenuExit = New System.Windows.Forms.MenuItem
        Me.MenuView = New System.Windows.Forms.MenuItem
        Me.MenuEOpenSound = New System.Windows.Forms.MenuItem
        Me.MenuEEditPDF = New System.Windows.Forms.MenuItem
        Me.MenuEEditText = New System.Windows.Forms.MenuItem
        Me.MenuEEditDoc = New System.Windows.Forms.MenuItem
        Me.MenuItem31 = New System.Windows.Forms.MenuItem
        Me.MenuESearchCommand = New System.Windows.Forms.MenuItem
        Me.MenuEPreView = New System.Windows.Forms.MenuItem
        Me.MenuEMaxMin = New System.Windows.Forms.MenuItem
        Me.MenuTool = New System.Windows.Forms.MenuItem
        Me.MenuTMakeTest = New System.Windows.Forms.MenuItem
        Me.MenuTAddTest = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuTInstData = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuTHistoryInp = New System.Windows.Forms.MenuItem
        Me.MenuTHistoryExp = New System.Windows.Forms.MenuItem
        Me.MenuTResultExp = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuTWebUpdate = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuTRebuildDB = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuTOption = New System.Windows.Forms.MenuItem
        Me.MenuHelp = New System.Windows.Forms.MenuItem
        Me.MenuHAtFirst = New System.Windows.Forms.MenuItem
        Me.MenuHTut = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuHPDFManual = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuHSupport = New System.Windows.Forms.MenuItem
        Me.MenuHUserPage = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuHSystemInfo = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuHUserRegist = New System.Windows.Forms.MenuItem
        Me.MenuHUserKey = New System.Windows.Forms.MenuItem
        Me.MenuHSoftwareRegist = New System.Windows.Forms.MenuItem
        Me.MenuHVersion = New System.Windows.Forms.MenuItem
        Me.PanelToolBar = New System.Windows.Forms.Panel
        Me.btnShowIchiranTable_ = New System.Windows.Forms.Button
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.PanelLeft = New System.Windows.Forms.Panel
        Me.PanelLeftBtm = New System.Windows.Forms.Panel
        Me.tvHistory = New System.Windows.Forms.TreeView
        Me.ContextMenu_TreeView = New System.Windows.Forms.ContextMenu
        Me.conMenuTrVw_Kakunou = New System.Windows.Forms.MenuItem
        Me.conMenuTrVw_DeleteNode = New System.Windows.Forms.MenuItem
        Me.conMenuTrVw_NameChg = New System.Windows.Forms.MenuItem
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.btnInpHistry = New System.Windows.Forms.Button
        Me.btnExpHistry = New System.Windows.Forms.Button
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PanelHistoryControl = New System.Windows.Forms.Panel
        Me.btnHistoryControl = New System.Windows.Forms.Button
        Me.imgHistoryControl = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelLeftBaseMid = New System.Windows.Forms.Panel
        Me.TabCtrKensakuJoken = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.chkJKNendo2012 = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnJKKousyuExec = New System.Windows.Forms.Button
        Me.btnJKKousyuAllOff = New System.Windows.Forms.Button
        Me.chkJKKousyuKouritu = New System.Windows.Forms.CheckBox
        Me.chkJKKousyuCenter = New System.Windows.Forms.CheckBox
        Me.chkJKKousyuSiritu = New System.Windows.Forms.CheckBox
        Me.chkJKKousyuKokuritu = New System.Windows.Forms.CheckBox
        Me.btnJKNendoExec = New System.Windows.Forms.Button
        Me.btnJKNendoAllOff = New System.Windows.Forms.Button
        Me.chkJKNendo2000 = New System.Windows.Forms.CheckBox
        Me.chkJKNendo2001 = New System.Windows.Forms.CheckBox
        Me.chkJKNendo2002 = New System.Windows.Forms.CheckBox
        Me.chkJKNendo2003 = New System.Windows.Forms.CheckBox
        Me.chkJKNendo2004 = New System.Windows.Forms.CheckBox
        Me.chkJKNendo2005 = New System.Windows.Forms.CheckBox
        Me.chkJKNendo2011 = New System.Windows.Forms.CheckBox
        Me.chkJKNendo2010 = New System.Windows.Forms.CheckBox
        Me.chkJKNendo2009 = New System.Windows.Forms.CheckBox
        Me.chkJKNendo2008 = New System.Windows.Forms.CheckBox
        Me.chkJKNendo2007 = New System.Windows.Forms.CheckBox
        Me.chkJKNendo2006 = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnJKNendo2010 = New System.Windows.Forms.Button
        Me.btnJKNendo2009 = New System.Windows.Forms.Button
        Me.btnJKNendo2008 = New System.Windows.Forms.Button
        Me.btnJKNendo2007 = New System.Windows.Forms.Button
        Me.btnJKNendo2006 = New System.Windows.Forms.Button
        Me.btnJKNendo2005 = New System.Windows.Forms.Button
        Me.btnJKNendo2000 = New System.Windows.Forms.Button
        Me.btnJKKousyuKouritu = New System.Windows.Forms.Button
        Me.btnJKMemoNasi = New System.Windows.Forms.Button
        Me.btnJKMemoAri = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.btnJKKaitouNasi = New System.Windows.Forms.Button
        Me.btnJKKaitouAri = New System.Windows.Forms.Button
        Me.Label37 = New System.Windows.Forms.Label
        Me.btnJKHensyuNasi = New System.Windows.Forms.Button
        Me.btnJKHensyuAri = New System.Windows.Forms.Button
        Me.Label36 = New System.Windows.Forms.Label
        Me.btnJKKousyuCenter = New System.Windows.Forms.Button
        Me.btnJKKousyuKokuritu = New System.Windows.Forms.Button
        Me.btnJKKousyuSiritu = New System.Windows.Forms.Button
        Me.Label35 = New System.Windows.Forms.Label
        Me.btnJKNendo2001 = New System.Windows.Forms.Button
        Me.btnJKNendo2002 = New System.Windows.Forms.Button
        Me.btnJKNendo2003 = New System.Windows.Forms.Button
        Me.Label34 = New System.Windows.Forms.Label
        Me.btnJKNendo2004 = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.lblJKMondaiNaiyouNot = New System.Windows.Forms.Label
        Me.lblMondaiNaiyouTips = New System.Windows.Forms.Label
        Me.lboxJKSyoubunrui = New System.Windows.Forms.ListBox
        Me.lboxJKCyubunrui = New System.Windows.Forms.ListBox
        Me.lboxJKDaibunrui = New System.Windows.Forms.ListBox
        Me.btnJKMondaiNaiyou = New System.Windows.Forms.Button
        Me.lblSyoubunrui = New System.Windows.Forms.Label
        Me.lblCyubunrui = New System.Windows.Forms.Label
        Me.lblDaibunrui = New System.Windows.Forms.Label
        Me.GroupBoxSlctKamoku = New System.Windows.Forms.GroupBox
        Me.rdoKamoku_7 = New System.Windows.Forms.RadioButton
        Me.rdoKamoku_6 = New System.Windows.Forms.RadioButton
        Me.rdoKamoku_5 = New System.Windows.Forms.RadioButton
        Me.rdoKamoku_4 = New System.Windows.Forms.RadioButton
        Me.rdoKamoku_3 = New System.Windows.Forms.RadioButton
        Me.rdoKamoku_2 = New System.Windows.Forms.RadioButton
        Me.rdoKamoku_1 = New System.Windows.Forms.RadioButton
        Me.chkJKMondaiNaiyouNot = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.lblJKNanidoNot = New System.Windows.Forms.Label
        Me.lboxJKNanido = New System.Windows.Forms.ListBox
        Me.chkJKNanidoNot = New System.Windows.Forms.CheckBox
        Me.btnJKNanido = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.lblJKKaitouNot = New System.Windows.Forms.Label
        Me.chkJKKaitouNot = New System.Windows.Forms.CheckBox
        Me.btnJKKaitou = New System.Windows.Forms.Button
        Me.lboxJKKaitou = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.btnJKGakubu = New System.Windows.Forms.Button
        Me.cmbJKBunya = New System.Windows.Forms.ComboBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.cmbJKKeitou = New System.Windows.Forms.ComboBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.btnJKKouki = New System.Windows.Forms.Button
        Me.btnJKZenki = New System.Windows.Forms.Button
        Me.btnJK_C = New System.Windows.Forms.Button
        Me.btnJK_B = New System.Windows.Forms.Button
        Me.btnJK_A = New System.Windows.Forms.Button
        Me.Label53 = New System.Windows.Forms.Label
        Me.btnJKMar = New System.Windows.Forms.Button
        Me.btnJKFeb = New System.Windows.Forms.Button
        Me.Label52 = New System.Windows.Forms.Label
        Me.btnJKJan = New System.Windows.Forms.Button
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.btnTiiki = New System.Windows.Forms.Button
        Me.cmbJKTodoufuken = New System.Windows.Forms.ComboBox
        Me.cmbJKchiiki = New System.Windows.Forms.ComboBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Label44 = New System.Windows.Forms.Label
        Me.cmbJKKana = New System.Windows.Forms.ComboBox
        Me.cmbJKKanaGyou = New System.Windows.Forms.ComboBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.btnJKDaigaku = New System.Windows.Forms.Button
        Me.PanelLeftTop = New System.Windows.Forms.Panel
        Me.btnGoHelp = New System.Windows.Forms.Button
        Me.gboxListJunjo = New System.Windows.Forms.GroupBox
        Me.rdo50OnJun = New System.Windows.Forms.RadioButton
        Me.rdoHidukeJun = New System.Windows.Forms.RadioButton
        Me.cboFreeWord = New System.Windows.Forms.ComboBox
        Me.btnGo = New System.Windows.Forms.Button
        Me.gboxKensakuTaisyou = New System.Windows.Forms.GroupBox
        Me.rdoBunrui = New System.Windows.Forms.RadioButton
        Me.rdoDaigaku = New System.Windows.Forms.RadioButton
        Me.rdoMondai = New System.Windows.Forms.RadioButton
        Me.rdoMemo = New System.Windows.Forms.RadioButton
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.btnJKBack2 = New System.Windows.Forms.Button
        Me.btnClearJoken2 = New System.Windows.Forms.Button
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PanelRight = New System.Windows.Forms.Panel
        Me.PanelRightBtm = New System.Windows.Forms.Panel
        Me.btnSizeKaniHyouji = New System.Windows.Forms.Button
        Me.btnLockKaniHyouji = New System.Windows.Forms.Button
        Me.TabCtrPreview = New System.Windows.Forms.TabControl
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.btnLockBikou = New System.Windows.Forms.Button
        Me.txtBikou = New System.Windows.Forms.TextBox
        Me.lblBikou = New System.Windows.Forms.Label
        Me.lblMdsiBunrui4 = New System.Windows.Forms.Label
        Me.txtBunrui4 = New System.Windows.Forms.TextBox
        Me.txtBunrui8 = New System.Windows.Forms.TextBox
        Me.lblMdsiBunrui8 = New System.Windows.Forms.Label
        Me.lblMdsiBunrui7 = New System.Windows.Forms.Label
        Me.lblMdsiBunrui3 = New System.Windows.Forms.Label
        Me.txtBunrui3 = New System.Windows.Forms.TextBox
        Me.txtBunrui7 = New System.Windows.Forms.TextBox
        Me.txtBunrui2 = New System.Windows.Forms.TextBox
        Me.txtBunrui6 = New System.Windows.Forms.TextBox
        Me.lblMdsiBunrui6 = New System.Windows.Forms.Label
        Me.lblMdsiBunrui2 = New System.Windows.Forms.Label
        Me.txtBunrui1 = New System.Windows.Forms.TextBox
        Me.lblMdsiBunrui5 = New System.Windows.Forms.Label
        Me.lblMdsiBunrui1 = New System.Windows.Forms.Label
        Me.txtBunrui5 = New System.Windows.Forms.TextBox
        Me.txtKaitoHousiki = New System.Windows.Forms.TextBox
        Me.txtNanido = New System.Windows.Forms.TextBox
        Me.lblMdsiKaitou = New System.Windows.Forms.Label
        Me.lblMdsiNanido = New System.Windows.Forms.Label
        Me.txtGakubu = New System.Windows.Forms.TextBox
        Me.lblGakka = New System.Windows.Forms.Label
        Me.txtNittei = New System.Windows.Forms.TextBox
        Me.lblNittei = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.btnLockMemo = New System.Windows.Forms.Button
        Me.lblCopyright2 = New System.Windows.Forms.Label
        Me.txtMemo = New System.Windows.Forms.TextBox
        Me.lblMemo = New System.Windows.Forms.Label
        Me.txtPreTitle = New System.Windows.Forms.TextBox
        Me.lblTitleKanihyouji = New System.Windows.Forms.Label
        Me.rtxtKaniHyouji = New RichTextBoxExLib.clsRichTextBoxEx
        Me.ContextMenu_KaniHyouji = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.conMenuKaniHyouji_Undo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.conMenuKaniHyouji_Cut = New System.Windows.Forms.ToolStripMenuItem
        Me.conMenuKaniHyouji_Copy = New System.Windows.Forms.ToolStripMenuItem
        Me.conMenuKaniHyouji_Paste = New System.Windows.Forms.ToolStripMenuItem
        Me.conMenuKaniHyouji_Delete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.conMenuKaniHyouji_SelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.PanelRightTop = New System.Windows.Forms.Panel
        Me.btnListenSound = New System.Windows.Forms.Button
        Me.btnDispPDF = New System.Windows.Forms.Button
        Me.btnDispText = New System.Windows.Forms.Button
        Me.btnDispWpAppAll = New System.Windows.Forms.Button
        Me.btnDispWpApp = New System.Windows.Forms.Button
        Me.btnDispWpAppAns = New System.Windows.Forms.Button
        Me.btnDispInfo = New System.Windows.Forms.Button
        Me.PanelMid = New System.Windows.Forms.Panel
        Me.PanelMidBtm = New System.Windows.Forms.Panel
        Me.dgWel = New DataGridExLib.clsDataGridEx
        Me.ContextMenu_Tray = New System.Windows.Forms.ContextMenu
        Me.conMenuTray_TrayDel = New System.Windows.Forms.MenuItem
        Me.conMenuTray_PDF = New System.Windows.Forms.MenuItem
        Me.conMenuTray_Text = New System.Windows.Forms.MenuItem
        Me.conMenuTray_WpTan = New System.Windows.Forms.MenuItem
        Me.conMenuTray_WpAll = New System.Windows.Forms.MenuItem
        Me.conMenuTray_AllCheckOn = New System.Windows.Forms.MenuItem
        Me.conMenuTray_AllCheckOff = New System.Windows.Forms.MenuItem
        Me.PanelWel = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnUp = New System.Windows.Forms.Button
        Me.btnDown = New System.Windows.Forms.Button
        Me.btnMakeTest = New System.Windows.Forms.Button
        Me.btnClearAll = New System.Windows.Forms.Button
        Me.txtDummy = New System.Windows.Forms.TextBox
        Me.splMidMid = New System.Windows.Forms.Splitter
        Me.PanelMidTop = New System.Windows.Forms.Panel
        Me.dgResult = New DataGridExLib.clsDataGridEx
        Me.ContextMenu_Result = New System.Windows.Forms.ContextMenu
        Me.conMenuResult_TrayIn = New System.Windows.Forms.MenuItem
        Me.conMenuResult_CheckOn = New System.Windows.Forms.MenuItem
        Me.conMenuResult_CheckOff = New System.Windows.Forms.MenuItem
        Me.conMenuResult_PDF = New System.Windows.Forms.MenuItem
        Me.conMenuResult_Text = New System.Windows.Forms.MenuItem
        Me.conMenuResult_WpTan = New System.Windows.Forms.MenuItem
        Me.conMenuResult_WpAll = New System.Windows.Forms.MenuItem
        Me.conMenuResult_AllCheckOn = New System.Windows.Forms.MenuItem
        Me.conMenuResult_AllCheckOff = New System.Windows.Forms.MenuItem
        Me.PanelRecord = New System.Windows.Forms.Panel
        Me.lblMaxRecCount = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnLast = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.txtRecCount = New System.Windows.Forms.TextBox
        Me.btnMovePre = New System.Windows.Forms.Button
        Me.btnMoveFirst = New System.Windows.Forms.Button
        Me.PanelResult = New System.Windows.Forms.Panel
        Me.btnExpResult = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.btnPutTray = New System.Windows.Forms.Button
        Me.btnAllChecked = New System.Windows.Forms.Button
        Me.btnAllUnChecked = New System.Windows.Forms.Button
        Me.PanelSearchTreeBase = New System.Windows.Forms.Panel
        Me.PanelSTBottom = New System.Windows.Forms.Panel
        Me.grdSearchTree = New SearchTreeLib.SearchTree
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PanelSTTop = New System.Windows.Forms.Panel
        Me.btnJKBack = New System.Windows.Forms.Button
        Me.btnJKForward = New System.Windows.Forms.Button
        Me.btnClearJoken = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Timer1 = New System.Timers.Timer
        Me.PanelPreviewControl = New System.Windows.Forms.Panel
        Me.btnPreviewControl = New System.Windows.Forms.Button
        Me.imgPreviewControl = New System.Windows.Forms.ImageList(Me.components)
        Me.imgListenSound = New System.Windows.Forms.ImageList(Me.components)
        Me.imgShowPDF = New System.Windows.Forms.ImageList(Me.components)
        Me.imgShowText = New System.Windows.Forms.ImageList(Me.components)
        Me.imgShowWpAppAll = New System.Windows.Forms.ImageList(Me.components)
        Me.imgShowWpApp = New System.Windows.Forms.ImageList(Me.components)
        Me.imgShowWpAppAns = New System.Windows.Forms.ImageList(Me.components)
        Me.imgLockText = New System.Windows.Forms.ImageList(Me.components)
        Me.imgSizeKaniHyouji = New System.Windows.Forms.ImageList(Me.components)
        Me.imgShowInfo = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelToolBar.SuspendLayout()
        Me.PanelLeft.SuspendLayout()
        Me.PanelLeftBtm.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelHistoryControl.SuspendLayout()
        Me.PanelLeftBaseMid.SuspendLayout()
        Me.TabCtrKensakuJoken.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBoxSlctKamoku.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.PanelLeftTop.SuspendLayout()
        Me.gboxListJunjo.SuspendLayout()
        Me.gboxKensakuTaisyou.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelRight.SuspendLayout()
        Me.PanelRightBtm.SuspendLayout()
        Me.TabCtrPreview.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.ContextMenu_KaniHyouji.SuspendLayout()
        Me.PanelRightTop.SuspendLayout()
        Me.PanelMid.SuspendLayout()
        Me.PanelMidBtm.SuspendLayout()
        CType(Me.dgWel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelWel.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMidTop.SuspendLayout()
        CType(Me.dgResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelRecord.SuspendLayout()
        Me.PanelResult.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSearchTreeBase.SuspendLayout()
        Me.PanelSTBottom.SuspendLayout()
        CType(Me.grdSearchTree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSTTop.SuspendLayout()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPreviewControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuFile, Me.MenuView, Me.MenuTool, Me.MenuHelp})
        '
        'MenuFile
        '
        Me.MenuFile.Index = 0
        Me.MenuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuFOpenPDF, Me.MenuFOpenWord, Me.MenuFOpenIchitaro, Me.MenuFOpenText, Me.MenuFOpenLib, Me.MenuItem29, Me.MenuExit})
        Me.MenuFile.Text = "ファイル(&F)"
        '
        'MenuFOpenPDF
        '
        Me.MenuFOpenPDF.Index = 0
        Me.MenuFOpenPDF.Text = "Xam2012PDFを開く(&P)"
        '
        'MenuFOpenWord
        '
        Me.MenuFOpenWord.Index = 1
        Me.MenuFOpenWord.Text = "Xam2012Wordを開く(&W)"
        '
        'MenuFOpenIchitaro
        '
        Me.MenuFOpenIchitaro.Index = 2
        Me.MenuFOpenIchitaro.Text = "Xam2012一太郎を開く(&I)"
        '
        'MenuFOpenText
        '
        Me.MenuFOpenText.Index = 3
        Me.MenuFOpenText.Text = "Xam2012テキストを開く(&T)"
        '
        'MenuFOpenLib
        '
        Me.MenuFOpenLib.Index = 4
        Me.MenuFOpenLib.Text = "Xam2012ライブラリを開く(&L)"
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 5
        Me.MenuItem29.Text = "-"
        '
        'MenuExit
        '
        Me.MenuExit.Index = 6
        Me.MenuExit.Text = "終了(&X)"
        '
        'MenuView
        '
        Me.MenuView.Index = 1
        Me.MenuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuEOpenSound, Me.MenuEEditPDF, Me.MenuEEditText, Me.MenuEEditDoc, Me.MenuItem31, Me.MenuESearchCommand, Me.MenuEPreView, Me.MenuEMaxMin})
        Me.MenuView.Text = "表示／編集(&E)"
        '
        'MenuEOpenSound
        '
        Me.MenuEOpenSound.Index = 0
        Me.MenuEOpenSound.Text = "サウンド再生(&M)"
        '
        'MenuEEditPDF
        '
        Me.MenuEEditPDF.Index = 1
        Me.MenuEEditPDF.Text = "PDF表示(&P)"
        '
        'MenuEEditText
        '
        Me.MenuEEditText.Index = 2
        Me.MenuEEditText.Text = "テキスト表示(&T)"
        '
        'MenuEEditDoc
        '
        Me.MenuEEditDoc.Index = 3
        Me.MenuEEditDoc.Text = "ワープロ全問表示(&E)"
        '
        'MenuItem31
        '
        Me.MenuItem31.Index = 4
        Me.MenuItem31.Text = "-"
        '
        'MenuESearchCommand
        '
        Me.MenuESearchCommand.Index = 5
        Me.MenuESearchCommand.Text = "検索エリア(&S)"
        '
        'MenuEPreView
        '
        Me.MenuEPreView.Index = 6
        Me.MenuEPreView.Text = "プレビューエリア(&V)"
        '
        'MenuEMaxMin
        '
        Me.MenuEMaxMin.Index = 7
        Me.MenuEMaxMin.Text = "簡易表示拡大縮小(&D)"
        '
        'MenuTool
        '
        Me.MenuTool.Index = 2
        Me.MenuTool.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuTMakeTest, Me.MenuTAddTest, Me.MenuItem18, Me.MenuTInstData, Me.MenuItem2, Me.MenuTHistoryInp, Me.MenuTHistoryExp, Me.MenuTResultExp, Me.MenuItem20, Me.MenuTWebUpdate, Me.MenuItem3, Me.MenuTRebuildDB, Me.MenuItem4, Me.MenuTOption})
        Me.MenuTool.Text = "ツール(&T)"
        '
        'MenuTMakeTest
        '
        Me.MenuTMakeTest.Index = 0
        Me.MenuTMakeTest.Text = "テスト作成(&M)"
        '
        'MenuTAddTest
        '
        Me.MenuTAddTest.Index = 1
        Me.MenuTAddTest.Text = "テスト問題追加(&A)"
        Me.MenuTAddTest.Visible = False
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 2
        Me.MenuItem18.Text = "-"
        '
        'MenuTInstData
        '
        Me.MenuTInstData.Index = 3
        Me.MenuTInstData.Text = "問題データのインストール(&C)"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 4
        Me.MenuItem2.Text = "-"
        '
        'MenuTHistoryInp
        '
        Me.MenuTHistoryInp.Index = 5
        Me.MenuTHistoryInp.Text = "ヒストリーのインポート"
        '
        'MenuTHistoryExp
        '
        Me.MenuTHistoryExp.Index = 6
        Me.MenuTHistoryExp.Text = "ヒストリーのエクスポート"
        '
        'MenuTResultExp
        '
        Me.MenuTResultExp.Index = 7
        Me.MenuTResultExp.Text = "検索結果のエクスポート"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 8
        Me.MenuItem20.Text = "-"
        '
        'MenuTWebUpdate
        '
        Me.MenuTWebUpdate.Index = 9
        Me.MenuTWebUpdate.Text = "Webアップデート(&W)"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 10
        Me.MenuItem3.Text = "-"
        '
        'MenuTRebuildDB
        '
        Me.MenuTRebuildDB.Index = 11
        Me.MenuTRebuildDB.Text = "データベース再構築(&R)"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 12
        Me.MenuItem4.Text = "-"
        '
        'MenuTOption
        '
        Me.MenuTOption.Index = 13
        Me.MenuTOption.Text = "オプション(&O)"
        '
        'MenuHelp
        '
        Me.MenuHelp.Index = 3
        Me.MenuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuHAtFirst, Me.MenuHTut, Me.MenuItem24, Me.MenuHPDFManual, Me.MenuItem1, Me.MenuHSupport, Me.MenuHUserPage, Me.MenuItem26, Me.MenuHSystemInfo, Me.MenuItem5, Me.MenuHUserRegist, Me.MenuHSoftwareRegist, Me.MenuHUserKey, Me.MenuHVersion})
        Me.MenuHelp.Text = "ヘルプ(&H)"
        '
        'MenuHAtFirst
        '
        Me.MenuHAtFirst.Index = 0
        Me.MenuHAtFirst.Text = "はじめに(&F)"
        '
        'MenuHTut
        '
        Me.MenuHTut.Index = 1
        Me.MenuHTut.Text = "操作方法(&C)"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 2
        Me.MenuItem24.Text = "-"
        '
        'MenuHPDFManual
        '
        Me.MenuHPDFManual.Index = 3
        Me.MenuHPDFManual.Text = "PDFマニュアル(&P)"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 4
        Me.MenuItem1.Text = "-"
        '
        'MenuHSupport
        '
        Me.MenuHSupport.Index = 5
        Me.MenuHSupport.Text = "Xam2012サポート(&S)"
        '
        'MenuHUserPage
        '
        Me.MenuHUserPage.Index = 6
        Me.MenuHUserPage.Text = "よくあるご質問"
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 7
        Me.MenuItem26.Text = "-"
        '
        'MenuHSystemInfo
        '
        Me.MenuHSystemInfo.Index = 8
        Me.MenuHSystemInfo.Text = "システム情報(&I)"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 9
        Me.MenuItem5.Text = "-"
        '
        'MenuHUserRegist
        '
        Me.MenuHUserRegist.Index = 10
        Me.MenuHUserRegist.Text = "ユーザー登録(&R)"
        Me.MenuHUserRegist.Visible = False
        '
        'MenuHUserKey
        '
        Me.MenuHUserKey.Index = 12
        Me.MenuHUserKey.Text = "キー登録(&K)"
        '
        'MenuHSoftwareRegist
        '
        Me.MenuHSoftwareRegist.Index = 11
        Me.MenuHSoftwareRegist.Text = "ソフトウェア登録(&Q)"
        '
        'MenuHVersion
        '
        Me.MenuHVersion.Index = 13
        Me.MenuHVersion.Text = "バージョン情報(&A)"
        '
        'PanelToolBar
        '
        Me.PanelToolBar.Controls.Add(Me.btnShowIchiranTable_)
        Me.PanelToolBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelToolBar.Location = New System.Drawing.Point(0, 0)
        Me.PanelToolBar.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelToolBar.Name = "PanelToolBar"
        Me.PanelToolBar.Size = New System.Drawing.Size(652, 0)
        Me.PanelToolBar.TabIndex = 1
        Me.PanelToolBar.Visible = False
        '
        'btnShowIchiranTable_
        '
        Me.btnShowIchiranTable_.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnShowIchiranTable_.Location = New System.Drawing.Point(0, 0)
        Me.btnShowIchiranTable_.Name = "btnShowIchiranTable_"
        Me.btnShowIchiranTable_.Size = New System.Drawing.Size(88, 0)
        Me.btnShowIchiranTable_.TabIndex = 0
        Me.btnShowIchiranTable_.Text = "一覧表"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 641)
        Me.StatusBar1.Margin = New System.Windows.Forms.Padding(2)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(1016, 12)
        Me.StatusBar1.TabIndex = 3
        '
        'PanelLeft
        '
        Me.PanelLeft.Controls.Add(Me.PanelLeftBtm)
        Me.PanelLeft.Controls.Add(Me.PanelLeftBaseMid)
        Me.PanelLeft.Controls.Add(Me.Panel5)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(216, 641)
        Me.PanelLeft.TabIndex = 4
        '
        'PanelLeftBtm
        '
        Me.PanelLeftBtm.Controls.Add(Me.tvHistory)
        Me.PanelLeftBtm.Controls.Add(Me.Panel6)
        Me.PanelLeftBtm.Controls.Add(Me.PanelHistoryControl)
        Me.PanelLeftBtm.Location = New System.Drawing.Point(0, 632)
        Me.PanelLeftBtm.Name = "PanelLeftBtm"
        Me.PanelLeftBtm.Size = New System.Drawing.Size(216, 72)
        Me.PanelLeftBtm.TabIndex = 2
        '
        'tvHistory
        '
        Me.tvHistory.ContextMenu = Me.ContextMenu_TreeView
        Me.tvHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvHistory.HotTracking = True
        Me.tvHistory.Location = New System.Drawing.Point(0, 36)
        Me.tvHistory.Name = "tvHistory"
        TreeNode1.Name = ""
        TreeNode1.Text = "コード/年度/大学"
        TreeNode2.Name = ""
        TreeNode2.Text = "コード/年度/大学"
        TreeNode3.Name = ""
        TreeNode3.Text = "日付"
        TreeNode4.Name = ""
        TreeNode4.Text = "コード/年度/大学"
        TreeNode5.Name = ""
        TreeNode5.Text = "コード/年度/大学"
        TreeNode6.Name = ""
        TreeNode6.Text = "日付"
        TreeNode7.Name = ""
        TreeNode7.Text = "履歴"
        Me.tvHistory.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode7})
        Me.tvHistory.Scrollable = False
        Me.tvHistory.Size = New System.Drawing.Size(216, 36)
        Me.tvHistory.TabIndex = 2
        '
        'ContextMenu_TreeView
        '
        Me.ContextMenu_TreeView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.conMenuTrVw_Kakunou, Me.conMenuTrVw_DeleteNode, Me.conMenuTrVw_NameChg})
        '
        'conMenuTrVw_Kakunou
        '
        Me.conMenuTrVw_Kakunou.Index = 0
        Me.conMenuTrVw_Kakunou.Text = "テストトレイに格納(&E)"
        '
        'conMenuTrVw_DeleteNode
        '
        Me.conMenuTrVw_DeleteNode.Index = 1
        Me.conMenuTrVw_DeleteNode.Text = "削除(&D)"
        '
        'conMenuTrVw_NameChg
        '
        Me.conMenuTrVw_NameChg.Index = 2
        Me.conMenuTrVw_NameChg.Text = "名前を変更(&C)"
        '
        'Panel6
        '
        Me.Panel6.BackgroundImage = CType(resources.GetObject("Panel6.BackgroundImage"), System.Drawing.Image)
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.btnInpHistry)
        Me.Panel6.Controls.Add(Me.btnExpHistry)
        Me.Panel6.Controls.Add(Me.PictureBox5)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 12)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(216, 24)
        Me.Panel6.TabIndex = 1
        '
        'btnInpHistry
        '
        Me.btnInpHistry.BackColor = System.Drawing.Color.Transparent
        Me.btnInpHistry.BackgroundImage = CType(resources.GetObject("btnInpHistry.BackgroundImage"), System.Drawing.Image)
        Me.btnInpHistry.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnInpHistry.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInpHistry.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnInpHistry.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnInpHistry.ForeColor = System.Drawing.Color.Black
        Me.btnInpHistry.Location = New System.Drawing.Point(132, 0)
        Me.btnInpHistry.Margin = New System.Windows.Forms.Padding(2)
        Me.btnInpHistry.Name = "btnInpHistry"
        Me.btnInpHistry.Size = New System.Drawing.Size(40, 20)
        Me.btnInpHistry.TabIndex = 0
        Me.btnInpHistry.UseVisualStyleBackColor = False
        '
        'btnExpHistry
        '
        Me.btnExpHistry.BackColor = System.Drawing.Color.Transparent
        Me.btnExpHistry.BackgroundImage = CType(resources.GetObject("btnExpHistry.BackgroundImage"), System.Drawing.Image)
        Me.btnExpHistry.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExpHistry.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExpHistry.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExpHistry.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExpHistry.ForeColor = System.Drawing.Color.Black
        Me.btnExpHistry.Location = New System.Drawing.Point(172, 0)
        Me.btnExpHistry.Margin = New System.Windows.Forms.Padding(2)
        Me.btnExpHistry.Name = "btnExpHistry"
        Me.btnExpHistry.Size = New System.Drawing.Size(40, 20)
        Me.btnExpHistry.TabIndex = 1
        Me.btnExpHistry.UseVisualStyleBackColor = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.BackgroundImage = CType(resources.GetObject("PictureBox5.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox5.Location = New System.Drawing.Point(8, 1)
        Me.PictureBox5.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(84, 18)
        Me.PictureBox5.TabIndex = 12
        Me.PictureBox5.TabStop = False
        '
        'PanelHistoryControl
        '
        Me.PanelHistoryControl.Controls.Add(Me.btnHistoryControl)
        Me.PanelHistoryControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PanelHistoryControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHistoryControl.Location = New System.Drawing.Point(0, 0)
        Me.PanelHistoryControl.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelHistoryControl.Name = "PanelHistoryControl"
        Me.PanelHistoryControl.Size = New System.Drawing.Size(216, 12)
        Me.PanelHistoryControl.TabIndex = 0
        '
        'btnHistoryControl
        '
        Me.btnHistoryControl.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnHistoryControl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHistoryControl.FlatAppearance.BorderSize = 0
        Me.btnHistoryControl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHistoryControl.ImageList = Me.imgHistoryControl
        Me.btnHistoryControl.Location = New System.Drawing.Point(82, 0)
        Me.btnHistoryControl.Margin = New System.Windows.Forms.Padding(0)
        Me.btnHistoryControl.Name = "btnHistoryControl"
        Me.btnHistoryControl.Size = New System.Drawing.Size(50, 10)
        Me.btnHistoryControl.TabIndex = 0
        '
        'imgHistoryControl
        '
        Me.imgHistoryControl.ImageStream = CType(resources.GetObject("imgHistoryControl.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgHistoryControl.TransparentColor = System.Drawing.Color.Transparent
        Me.imgHistoryControl.Images.SetKeyName(0, "")
        Me.imgHistoryControl.Images.SetKeyName(1, "")
        Me.imgHistoryControl.Images.SetKeyName(2, "")
        Me.imgHistoryControl.Images.SetKeyName(3, "")
        '
        'PanelLeftBaseMid
        '
        Me.PanelLeftBaseMid.AutoSize = True
        Me.PanelLeftBaseMid.Controls.Add(Me.TabCtrKensakuJoken)
        Me.PanelLeftBaseMid.Controls.Add(Me.PanelLeftTop)
        Me.PanelLeftBaseMid.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelLeftBaseMid.Location = New System.Drawing.Point(0, 24)
        Me.PanelLeftBaseMid.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelLeftBaseMid.Name = "PanelLeftBaseMid"
        Me.PanelLeftBaseMid.Size = New System.Drawing.Size(216, 595)
        Me.PanelLeftBaseMid.TabIndex = 5
        '
        'TabCtrKensakuJoken
        '
        Me.TabCtrKensakuJoken.Controls.Add(Me.TabPage1)
        Me.TabCtrKensakuJoken.Controls.Add(Me.TabPage2)
        Me.TabCtrKensakuJoken.Controls.Add(Me.TabPage3)
        Me.TabCtrKensakuJoken.Controls.Add(Me.TabPage4)
        Me.TabCtrKensakuJoken.Controls.Add(Me.TabPage7)
        Me.TabCtrKensakuJoken.Controls.Add(Me.TabPage8)
        Me.TabCtrKensakuJoken.Controls.Add(Me.TabPage5)
        Me.TabCtrKensakuJoken.Controls.Add(Me.TabPage6)
        Me.TabCtrKensakuJoken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TabCtrKensakuJoken.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabCtrKensakuJoken.HotTrack = True
        Me.TabCtrKensakuJoken.ItemSize = New System.Drawing.Size(50, 22)
        Me.TabCtrKensakuJoken.Location = New System.Drawing.Point(0, 123)
        Me.TabCtrKensakuJoken.Multiline = True
        Me.TabCtrKensakuJoken.Name = "TabCtrKensakuJoken"
        Me.TabCtrKensakuJoken.SelectedIndex = 0
        Me.TabCtrKensakuJoken.Size = New System.Drawing.Size(216, 472)
        Me.TabCtrKensakuJoken.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabCtrKensakuJoken.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Gray
        Me.TabPage1.Controls.Add(Me.chkJKNendo2012)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.btnJKKousyuExec)
        Me.TabPage1.Controls.Add(Me.btnJKKousyuAllOff)
        Me.TabPage1.Controls.Add(Me.chkJKKousyuKouritu)
        Me.TabPage1.Controls.Add(Me.chkJKKousyuCenter)
        Me.TabPage1.Controls.Add(Me.chkJKKousyuSiritu)
        Me.TabPage1.Controls.Add(Me.chkJKKousyuKokuritu)
        Me.TabPage1.Controls.Add(Me.btnJKNendoExec)
        Me.TabPage1.Controls.Add(Me.btnJKNendoAllOff)
        Me.TabPage1.Controls.Add(Me.chkJKNendo2000)
        Me.TabPage1.Controls.Add(Me.chkJKNendo2001)
        Me.TabPage1.Controls.Add(Me.chkJKNendo2002)
        Me.TabPage1.Controls.Add(Me.chkJKNendo2003)
        Me.TabPage1.Controls.Add(Me.chkJKNendo2004)
        Me.TabPage1.Controls.Add(Me.chkJKNendo2005)
        Me.TabPage1.Controls.Add(Me.chkJKNendo2011)
        Me.TabPage1.Controls.Add(Me.chkJKNendo2010)
        Me.TabPage1.Controls.Add(Me.chkJKNendo2009)
        Me.TabPage1.Controls.Add(Me.chkJKNendo2008)
        Me.TabPage1.Controls.Add(Me.chkJKNendo2007)
        Me.TabPage1.Controls.Add(Me.chkJKNendo2006)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.btnJKNendo2010)
        Me.TabPage1.Controls.Add(Me.btnJKNendo2009)
        Me.TabPage1.Controls.Add(Me.btnJKNendo2008)
        Me.TabPage1.Controls.Add(Me.btnJKNendo2007)
        Me.TabPage1.Controls.Add(Me.btnJKNendo2006)
        Me.TabPage1.Controls.Add(Me.btnJKNendo2005)
        Me.TabPage1.Controls.Add(Me.btnJKNendo2000)
        Me.TabPage1.Controls.Add(Me.btnJKKousyuKouritu)
        Me.TabPage1.Controls.Add(Me.btnJKMemoNasi)
        Me.TabPage1.Controls.Add(Me.btnJKMemoAri)
        Me.TabPage1.Controls.Add(Me.Label39)
        Me.TabPage1.Controls.Add(Me.btnJKKaitouNasi)
        Me.TabPage1.Controls.Add(Me.btnJKKaitouAri)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.btnJKHensyuNasi)
        Me.TabPage1.Controls.Add(Me.btnJKHensyuAri)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.btnJKKousyuCenter)
        Me.TabPage1.Controls.Add(Me.btnJKKousyuKokuritu)
        Me.TabPage1.Controls.Add(Me.btnJKKousyuSiritu)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.btnJKNendo2001)
        Me.TabPage1.Controls.Add(Me.btnJKNendo2002)
        Me.TabPage1.Controls.Add(Me.btnJKNendo2003)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.btnJKNendo2004)
        Me.TabPage1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage1.Location = New System.Drawing.Point(4, 48)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(208, 420)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "  基本 "
        '
        'chkJKNendo2012
        '
        Me.chkJKNendo2012.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKNendo2012.ForeColor = System.Drawing.Color.White
        Me.chkJKNendo2012.Location = New System.Drawing.Point(46, 11)
        Me.chkJKNendo2012.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJKNendo2012.Name = "chkJKNendo2012"
        Me.chkJKNendo2012.Size = New System.Drawing.Size(72, 16)
        Me.chkJKNendo2012.TabIndex = 1
        Me.chkJKNendo2012.Text = "2012年"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(0, 234)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(208, 1)
        Me.Panel2.TabIndex = 46
        '
        'btnJKKousyuExec
        '
        Me.btnJKKousyuExec.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKKousyuExec.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKKousyuExec.Location = New System.Drawing.Point(120, 206)
        Me.btnJKKousyuExec.Margin = New System.Windows.Forms.Padding(2)
        Me.btnJKKousyuExec.Name = "btnJKKousyuExec"
        Me.btnJKKousyuExec.Size = New System.Drawing.Size(72, 20)
        Me.btnJKKousyuExec.TabIndex = 45
        Me.btnJKKousyuExec.Text = "実行"
        '
        'btnJKKousyuAllOff
        '
        Me.btnJKKousyuAllOff.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKKousyuAllOff.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKKousyuAllOff.Location = New System.Drawing.Point(40, 206)
        Me.btnJKKousyuAllOff.Margin = New System.Windows.Forms.Padding(2)
        Me.btnJKKousyuAllOff.Name = "btnJKKousyuAllOff"
        Me.btnJKKousyuAllOff.Size = New System.Drawing.Size(72, 20)
        Me.btnJKKousyuAllOff.TabIndex = 44
        Me.btnJKKousyuAllOff.Text = "クリア"
        '
        'chkJKKousyuKouritu
        '
        Me.chkJKKousyuKouritu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKKousyuKouritu.ForeColor = System.Drawing.Color.White
        Me.chkJKKousyuKouritu.Location = New System.Drawing.Point(126, 184)
        Me.chkJKKousyuKouritu.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJKKousyuKouritu.Name = "chkJKKousyuKouritu"
        Me.chkJKKousyuKouritu.Size = New System.Drawing.Size(72, 16)
        Me.chkJKKousyuKouritu.TabIndex = 43
        Me.chkJKKousyuKouritu.Text = "公立"
        '
        'chkJKKousyuCenter
        '
        Me.chkJKKousyuCenter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKKousyuCenter.ForeColor = System.Drawing.Color.White
        Me.chkJKKousyuCenter.Location = New System.Drawing.Point(126, 166)
        Me.chkJKKousyuCenter.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJKKousyuCenter.Name = "chkJKKousyuCenter"
        Me.chkJKKousyuCenter.Size = New System.Drawing.Size(72, 16)
        Me.chkJKKousyuCenter.TabIndex = 42
        Me.chkJKKousyuCenter.Text = "センター"
        '
        'chkJKKousyuSiritu
        '
        Me.chkJKKousyuSiritu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKKousyuSiritu.ForeColor = System.Drawing.Color.White
        Me.chkJKKousyuSiritu.Location = New System.Drawing.Point(46, 166)
        Me.chkJKKousyuSiritu.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJKKousyuSiritu.Name = "chkJKKousyuSiritu"
        Me.chkJKKousyuSiritu.Size = New System.Drawing.Size(72, 16)
        Me.chkJKKousyuSiritu.TabIndex = 40
        Me.chkJKKousyuSiritu.Text = "私立"
        '
        'chkJKKousyuKokuritu
        '
        Me.chkJKKousyuKokuritu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKKousyuKokuritu.ForeColor = System.Drawing.Color.White
        Me.chkJKKousyuKokuritu.Location = New System.Drawing.Point(46, 184)
        Me.chkJKKousyuKokuritu.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJKKousyuKokuritu.Name = "chkJKKousyuKokuritu"
        Me.chkJKKousyuKokuritu.Size = New System.Drawing.Size(72, 16)
        Me.chkJKKousyuKokuritu.TabIndex = 41
        Me.chkJKKousyuKokuritu.Text = "国立"
        '
        'btnJKNendoExec
        '
        Me.btnJKNendoExec.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKNendoExec.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKNendoExec.Location = New System.Drawing.Point(120, 129)
        Me.btnJKNendoExec.Margin = New System.Windows.Forms.Padding(2)
        Me.btnJKNendoExec.Name = "btnJKNendoExec"
        Me.btnJKNendoExec.Size = New System.Drawing.Size(72, 20)
        Me.btnJKNendoExec.TabIndex = 15
        Me.btnJKNendoExec.Text = "実行"
        '
        'btnJKNendoAllOff
        '
        Me.btnJKNendoAllOff.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJKNendoAllOff.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnJKNendoAllOff.Location = New System.Drawing.Point(40, 129)
        Me.btnJKNendoAllOff.Margin = New System.Windows.Forms.Padding(2)
        Me.btnJKNendoAllOff.Name = "btnJKNendoAllOff"
        Me.btnJKNendoAllOff.Size = New System.Drawing.Size(72, 20)
        Me.btnJKNendoAllOff.TabIndex = 14
        Me.btnJKNendoAllOff.Text = "クリア"
        '
        'chkJKNendo2000
        '
        Me.chkJKNendo2000.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKNendo2000.ForeColor = System.Drawing.Color.White
        Me.chkJKNendo2000.Location = New System.Drawing.Point(126, 91)
        Me.chkJKNendo2000.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJKNendo2000.Name = "chkJKNendo2000"
        Me.chkJKNendo2000.Size = New System.Drawing.Size(72, 16)
        Me.chkJKNendo2000.TabIndex = 13
        Me.chkJKNendo2000.Text = "2000年"
        '
        'chkJKNendo2001
        '
        Me.chkJKNendo2001.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKNendo2001.ForeColor = System.Drawing.Color.White
        Me.chkJKNendo2001.Location = New System.Drawing.Point(126, 75)
        Me.chkJKNendo2001.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJKNendo2001.Name = "chkJKNendo2001"
        Me.chkJKNendo2001.Size = New System.Drawing.Size(72, 16)
        Me.chkJKNendo2001.TabIndex = 12
        Me.chkJKNendo2001.Text = "2001年"
        '
        'chkJKNendo2002
        '
        Me.chkJKNendo2002.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKNendo2002.ForeColor = System.Drawing.Color.White
        Me.chkJKNendo2002.Location = New System.Drawing.Point(126, 59)
        Me.chkJKNendo2002.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJKNendo2002.Name = "chkJKNendo2002"
        Me.chkJKNendo2002.Size = New System.Drawing.Size(72, 16)
        Me.chkJKNendo2002.TabIndex = 11
        Me.chkJKNendo2002.Text = "2002年"
        '
        'chkJKNendo2003
        '
        Me.chkJKNendo2003.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKNendo2003.ForeColor = System.Drawing.Color.White
        Me.chkJKNendo2003.Location = New System.Drawing.Point(126, 43)
        Me.chkJKNendo2003.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJKNendo2003.Name = "chkJKNendo2003"
        Me.chkJKNendo2003.Size = New System.Drawing.Size(72, 16)
        Me.chkJKNendo2003.TabIndex = 10
        Me.chkJKNendo2003.Text = "2003年"
        '
        'chkJKNendo2004
        '
        Me.chkJKNendo2004.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKNendo2004.ForeColor = System.Drawing.Color.White
        Me.chkJKNendo2004.Location = New System.Drawing.Point(126, 27)
        Me.chkJKNendo2004.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJKNendo2004.Name = "chkJKNendo2004"
        Me.chkJKNendo2004.Size = New System.Drawing.Size(72, 16)
        Me.chkJKNendo2004.TabIndex = 9
        Me.chkJKNendo2004.Text = "2004年"
        '
        'chkJKNendo2005
        '
        Me.chkJKNendo2005.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKNendo2005.ForeColor = System.Drawing.Color.White
        Me.chkJKNendo2005.Location = New System.Drawing.Point(126, 11)
        Me.chkJKNendo2005.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJKNendo2005.Name = "chkJKNendo2005"
        Me.chkJKNendo2005.Size = New System.Drawing.Size(72, 16)
        Me.chkJKNendo2005.TabIndex = 8
        Me.chkJKNendo2005.Text = "2005年"
        '
        'chkJKNendo2011
        '
        Me.chkJKNendo2011.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKNendo2011.ForeColor = System.Drawing.Color.White
        Me.chkJKNendo2011.Location = New System.Drawing.Point(46, 27)
        Me.chkJKNendo2011.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJKNendo2011.Name = "chkJKNendo2011"
        Me.chkJKNendo2011.Size = New System.Drawing.Size(72, 16)
        Me.chkJKNendo2011.TabIndex = 2
        Me.chkJKNendo2011.Text = "2011年"
        '
        'chkJKNendo2010
        '
        Me.chkJKNendo2010.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKNendo2010.ForeColor = System.Drawing.Color.White
        Me.chkJKNendo2010.Location = New System.Drawing.Point(46, 43)
        Me.chkJKNendo2010.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJKNendo2010.Name = "chkJKNendo2010"
        Me.chkJKNendo2010.Size = New System.Drawing.Size(72, 16)
        Me.chkJKNendo2010.TabIndex = 3
        Me.chkJKNendo2010.Text = "2010年"
        '
        'chkJKNendo2009
        '
        Me.chkJKNendo2009.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJKNendo2009.ForeColor = System.Drawing.Color.White
        Me.chkJKNendo2009.Location = New System.Drawing.Point(46, 59)
        Me.chkJKNendo2009.Margin = New System.Windows.Forms.Padding(2)
        Me.chkJKNendo2009.Name = "chkJKNendo2009"
        Me.chkJKNendo2009.Size = New System.Drawing.Size(72, 16)
        Me.chkJKNendo2009.TabIndex = 4
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub

End Class
