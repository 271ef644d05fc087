' Declares the main window's fixed display strings, its private state and the controls it owns; no
' executable members appear here. String constants supply the pieces that are joined into captions
' and the paired tooltip texts. Private fields live at class level, so their values outlast any
' single event call and can carry state from one handler to another. Each WithEvents field gives a
' menu item, grid, button, list or dialog a handle whose events can be bound with Handles clauses.
' Option Strict Off allows late binding and implicit narrowing conversions throughout the class,
' while Option Explicit On still requires every variable to be declared.
Option Strict Off
Option Explicit On

Imports System
Imports System.Windows.Forms

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

#Region " 定数宣言(PRIVATE)"
    ''' <summary>
    ''' Because these flags are Const False, any If that tests them never runs its True branch,
    ''' although that code is still compiled and type-checked; setting one to True turns its branch
    ''' on at the next build.
    ''' </summary>
    Private Const DEBUG_INITSETUP As Boolean = False
	Private Const DEBUG_SUCCEEDDB As Boolean = False

    Private Const STR_TREEPAUSE As String = ">"
    ''' <summary>
    ''' The opening and closing strings are a matched pair: wrapping a term as STR_TREENOT &amp;
    ''' "abc" &amp; STR_TREENOTEND gives "NOT(abc)", so a caption that uses one without the other
    ''' leaves an unbalanced parenthesis.
    ''' </summary>
    Private Const STR_TREENOT As String = "NOT("
    Private Const STR_TREENOTEND As String = ")"
    ''' <summary>
    ''' The separator carries a space on each side, so joining "A" and "B" with it gives "A + B"
    ''' with no extra trimming needed.
    ''' </summary>
    Private Const STR_TREEORSEP As String = " + "

    ''' <summary>
    ''' Each of these labels ends in " [" and is closed by STR_TREEFREEEND; for example
    ''' STR_TREEFREEMONDAI &amp; "x" &amp; STR_TREEFREEEND gives "問題文 [x]".
    ''' </summary>
    Private Const STR_TREEFREEDAIGAKU As String = "大学・学部 ["
	Private Const STR_TREEFREEMONDAI As String = "問題文 ["
	Private Const STR_TREEFREEMEMO As String = "メモ・備考 ["
	Private Const STR_TREEFREEBUNRUI As String = "検索分類名 ["
	Private Const STR_TREEFREEEND As String = "]"
	Private Const STR_ALLRECORDS As String = "全レコード"
	Private Const STR_ALLRECORDSJK As String = ""

	Private Const APPEND_ITEMWIDTH As Integer = 5

	'====初期設定ここから====

	Private Const TMPL_PREVWP As String = "B5縦-無地."

	Private Const BUNRUI_NONE As String = ""
    '====初期設定ここまで====
    '====WEB最新情報URL====
    Private Const URL_INFO As String = "https://www.vendor.example/user/xam2012/info.php"

    ''' <summary>
    ''' The tooltip texts come in pairs, one string for each of the two states of a toggle, so
    ''' switching state means swapping to the other member of the same pair.
    ''' </summary>
    Private Const TIPS_PREVSHOW As String = "プレビューエリアを閉じます"
    Private Const TIPS_PREVHIDE As String = "プレビューエリアを開きます"
    Private Const TIPS_KANIMAX As String = "問題簡易表示を戻します"
    Private Const TIPS_KANIMIN As String = "問題簡易表示を広げます"
    Private Const TIPS_BTNLOCK As String = "書き込み可能にします"
    Private Const TIPS_BTNUNLOCK As String = "書き込み不可にします"
    Private Const TIPS_SRCHSHOW As String = "検索エリアを閉じます"
    Private Const TIPS_SRCHHIDE As String = "検索エリアを開きます"

#End Region

#Region " クラス変数(PRIVATE)"
	Private pv_sNowJK As String
	Private pv_iPreviewWidth As Integer
    ''' <summary>
    ''' Row and column are stored as String here but as Integer in the pv_iWel fields below; under
    ''' Option Strict Off, assigning between the two converts implicitly, and a non-numeric string
    ''' then fails at run time with InvalidCastException.
    ''' </summary>
    Private pv_sMouseDownRow As String
	Private pv_sMouseDownCol As String

	Private pv_sWhichDragFrom As String '//ウェルどこから？
	Private pv_iWelMouseDownRow As Integer
	Private pv_iWelMouseDownCol As Integer

	Private pv_sTvFullPath As String
	Private pv_iActiveGrid As Integer

	''' <summary>
	''' Declared without bounds, the array is Nothing until it is assigned or ReDim'd, so reading
	''' its Length or an element before that throws NullReferenceException.
	''' </summary>
	Private pv_sSTColumn() As String
	Private pv_iSTMouseDownCol As Integer

	'編集新、解答新の存在有り無し
	Private pv_sHensyu_Exist As String
    ''' <summary>
    ''' Both existence markers are Strings rather than Booleans, so a test must compare against the
    ''' exact text stored in them; a field that was never set holds Nothing.
    ''' </summary>
    Private pv_sKaitou_Exist As String
    'DB
    Private Const pv_ciColumnFileID As Integer = 25
    ''' <summary>
    ''' Integer constants are substituted at each use when compiled, so changing a value here
    ''' changes every reader of it after a rebuild.
    ''' </summary>
    Private Const pv_ciColumnDaimonID As Integer = 10
    '検索ツリー

    Private pv_grdPrevDataBef As DataGridExLib.clsDataGridEx

#End Region

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' Container for components that are not controls; the standard Windows Forms designer pattern
    ''' disposes everything in it along with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Uses the MainMenu and MenuItem classes rather than MenuStrip, so each command is reached
	''' through a MenuItem Click event instead of ToolStripItem events.
	''' </summary>
	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuTOption As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
	Friend WithEvents PanelToolBar As System.Windows.Forms.Panel
	Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
	Friend WithEvents PanelLeft As System.Windows.Forms.Panel
	Friend WithEvents PanelLeftBtm As System.Windows.Forms.Panel
	Friend WithEvents PanelRight As System.Windows.Forms.Panel
	Friend WithEvents PanelMid As System.Windows.Forms.Panel
	Friend WithEvents PanelMidTop As System.Windows.Forms.Panel
	Friend WithEvents splMidMid As System.Windows.Forms.Splitter
	Friend WithEvents PanelMidBtm As System.Windows.Forms.Panel
	Friend WithEvents PanelWel As System.Windows.Forms.Panel
	Friend WithEvents MenuEPreView As System.Windows.Forms.MenuItem
	Friend WithEvents btnShowIchiranTable_ As System.Windows.Forms.Button
	Friend WithEvents PanelRightBtm As System.Windows.Forms.Panel
	Friend WithEvents PanelRightTop As System.Windows.Forms.Panel
	''' <summary>
	''' One ToolTip instance serves many controls; calling SetToolTip again for a control replaces
	''' its earlier text, which is how one text of a TIPS_ pair can be swapped for the other.
	''' </summary>
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Typed as DataGridExLib.clsDataGridEx rather than a built-in grid, so the members and events
    ''' available here come from that library type.
    ''' </summary>
    Friend WithEvents dgWel As DataGridExLib.clsDataGridEx
    Friend WithEvents txtDummy As System.Windows.Forms.TextBox
	Friend WithEvents txtPreTitle As System.Windows.Forms.TextBox
	Friend WithEvents lblCopyright As System.Windows.Forms.Label
	Friend WithEvents lblGakka As System.Windows.Forms.Label
	Friend WithEvents lblNittei As System.Windows.Forms.Label
	Friend WithEvents lblMemo As System.Windows.Forms.Label
	Friend WithEvents lblMdsiBunrui8 As System.Windows.Forms.Label
	Friend WithEvents lblMdsiBunrui4 As System.Windows.Forms.Label
	Friend WithEvents lblMdsiBunrui7 As System.Windows.Forms.Label
	Friend WithEvents lblMdsiBunrui3 As System.Windows.Forms.Label
	Friend WithEvents lblMdsiBunrui6 As System.Windows.Forms.Label
	Friend WithEvents lblMdsiBunrui2 As System.Windows.Forms.Label
	Friend WithEvents lblMdsiBunrui5 As System.Windows.Forms.Label
	Friend WithEvents lblMdsiBunrui1 As System.Windows.Forms.Label
	Friend WithEvents lblMdsiKaitou As System.Windows.Forms.Label
	Friend WithEvents lblMdsiNanido As System.Windows.Forms.Label
	Friend WithEvents MenuExit As System.Windows.Forms.MenuItem
	Friend WithEvents PanelResult As System.Windows.Forms.Panel
	Friend WithEvents PanelRecord As System.Windows.Forms.Panel
    Friend WithEvents dgResult As DataGridExLib.clsDataGridEx
	Friend WithEvents btnClearAll As System.Windows.Forms.Button
	Friend WithEvents btnMakeTest As System.Windows.Forms.Button
	Friend WithEvents btnMoveFirst As System.Windows.Forms.Button
	Friend WithEvents btnMovePre As System.Windows.Forms.Button
	Friend WithEvents txtRecCount As System.Windows.Forms.TextBox
	Friend WithEvents btnNext As System.Windows.Forms.Button
	Friend WithEvents btnLast As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents lblMaxRecCount As System.Windows.Forms.Label
	Friend WithEvents btnPutTray As System.Windows.Forms.Button
	Friend WithEvents btnAllChecked As System.Windows.Forms.Button
	Friend WithEvents btnAllUnChecked As System.Windows.Forms.Button
	Friend WithEvents txtMemo As System.Windows.Forms.TextBox
	Friend WithEvents btnDispWpAppAll As System.Windows.Forms.Button
	Friend WithEvents btnDown As System.Windows.Forms.Button
	Friend WithEvents btnUp As System.Windows.Forms.Button
	Friend WithEvents btnDispWpApp As System.Windows.Forms.Button
	Friend WithEvents btnDispText As System.Windows.Forms.Button
	Friend WithEvents btnDispPDF As System.Windows.Forms.Button
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
	''' <summary>
	''' A ContextMenu appears on right-click only for a control whose ContextMenu property is set to
	''' it, and its MenuItem entries raise Click just as main-menu items do.
	''' </summary>
	Friend WithEvents ContextMenu_TreeView As System.Windows.Forms.ContextMenu
	Friend WithEvents conMenuTrVw_Kakunou As System.Windows.Forms.MenuItem
	Friend WithEvents conMenuTrVw_DeleteNode As System.Windows.Forms.MenuItem
	Friend WithEvents conMenuTrVw_NameChg As System.Windows.Forms.MenuItem
	Friend WithEvents lblTitleKanihyouji As System.Windows.Forms.Label
	Friend WithEvents MenuHVersion As System.Windows.Forms.MenuItem
	Friend WithEvents MenuFOpenPDF As System.Windows.Forms.MenuItem
	Friend WithEvents MenuFOpenWord As System.Windows.Forms.MenuItem
	Friend WithEvents MenuFOpenIchitaro As System.Windows.Forms.MenuItem
	Friend WithEvents MenuFOpenText As System.Windows.Forms.MenuItem
	Friend WithEvents MenuFOpenLib As System.Windows.Forms.MenuItem
	Friend WithEvents MenuEEditPDF As System.Windows.Forms.MenuItem
	Friend WithEvents MenuEEditText As System.Windows.Forms.MenuItem
	Friend WithEvents MenuEEditDoc As System.Windows.Forms.MenuItem
	Friend WithEvents MenuTool As System.Windows.Forms.MenuItem
    Friend WithEvents MenuTMakeTest As System.Windows.Forms.MenuItem
	Friend WithEvents MenuTAddTest As System.Windows.Forms.MenuItem
	Friend WithEvents MenuTInstData As System.Windows.Forms.MenuItem
	Friend WithEvents MenuHAtFirst As System.Windows.Forms.MenuItem
	Friend WithEvents MenuHTut As System.Windows.Forms.MenuItem
	Friend WithEvents MenuHPDFManual As System.Windows.Forms.MenuItem
	Friend WithEvents MenuHUserRegist As System.Windows.Forms.MenuItem
	''' <summary>
	''' A single dialog instance keeps properties such as FileName and Filter between ShowDialog
	''' calls, so a later use starts from whatever the previous use left behind unless those
	''' properties are reset.
	''' </summary>
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents MenuTHistoryExp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuTHistoryInp As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' This is System.Timers.Timer, not the Windows Forms timer: its Elapsed event runs on a
    ''' thread-pool thread unless SynchronizingObject is set, so a handler that touches controls
    ''' must marshal back to the UI thread, for example with Invoke.
    ''' </summary>
    Friend WithEvents Timer1 As System.Timers.Timer
    Friend WithEvents MenuHUserKey As System.Windows.Forms.MenuItem
    Friend WithEvents MenuTWebUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents txtNittei As System.Windows.Forms.TextBox
    Friend WithEvents txtGakubu As System.Windows.Forms.TextBox
    Friend WithEvents txtNanido As System.Windows.Forms.TextBox
    Friend WithEvents txtKaitoHousiki As System.Windows.Forms.TextBox
    Friend WithEvents txtBunrui1 As System.Windows.Forms.TextBox
    Friend WithEvents txtBunrui2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBunrui3 As System.Windows.Forms.TextBox
    Friend WithEvents txtBunrui4 As System.Windows.Forms.TextBox
    Friend WithEvents txtBunrui5 As System.Windows.Forms.TextBox
    Friend WithEvents txtBunrui6 As System.Windows.Forms.TextBox
    Friend WithEvents txtBunrui7 As System.Windows.Forms.TextBox
    Friend WithEvents txtBunrui8 As System.Windows.Forms.TextBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' TreeNode.FullPath joins the node texts using the tree's PathSeparator, which is a backslash
    ''' unless it is changed, so path strings taken from this tree depend on that setting.
    ''' </summary>
    Friend WithEvents tvHistory As System.Windows.Forms.TreeView
    Friend WithEvents ContextMenu_Result As System.Windows.Forms.ContextMenu
    Friend WithEvents conMenuResult_TrayIn As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuResult_CheckOn As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuResult_CheckOff As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuResult_PDF As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuResult_Text As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuResult_WpTan As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuResult_WpAll As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu_Tray As System.Windows.Forms.ContextMenu
    Friend WithEvents conMenuTray_TrayDel As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuTray_PDF As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuTray_Text As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuTray_WpTan As System.Windows.Forms.MenuItem
    Friend WithEvents conMenuTray_WpAll As System.Windows.Forms.MenuItem
    Friend WithEvents lblBikou As System.Windows.Forms.Label
    Friend WithEvents txtBikou As System.Windows.Forms.TextBox
    Friend WithEvents PanelSearchTreeBase As System.Windows.Forms.Panel
    Friend WithEvents PanelPreviewControl As System.Windows.Forms.Panel
    Friend WithEvents btnPreviewControl As System.Windows.Forms.Button
    ''' <summary>
    ''' An ImageList supplies images by index or key, so a button that shows one of them changes its
    ''' picture simply by changing ImageIndex or ImageKey.
    ''' </summary>
    Friend WithEvents imgPreviewControl As System.Windows.Forms.ImageList
    ''' <summary>
    ''' From here on the types are written without the System.Windows.Forms prefix; that compiles
    ''' only because of the Imports at the top of the file.
    ''' </summary>
    Friend WithEvents lblJKMondaiNaiyouNot As Label
    Friend WithEvents lblMondaiNaiyouTips As Label
    Friend WithEvents lboxJKSyoubunrui As ListBox
    Friend WithEvents lboxJKCyubunrui As ListBox
    Friend WithEvents lboxJKDaibunrui As ListBox
    Friend WithEvents btnJKMondaiNaiyou As Button
    Friend WithEvents lblSyoubunrui As Label
    Friend WithEvents lblCyubunrui As Label
    Friend WithEvents lblDaibunrui As Label
    Friend WithEvents GroupBoxSlctKamoku As GroupBox
    ''' <summary>
    ''' Radio buttons that share a parent container are mutually exclusive without any extra code,
    ''' and CheckedChanged fires both for the button being cleared and for the one being checked.
    ''' </summary>
    Friend WithEvents rdoKamoku_7 As RadioButton
    Friend WithEvents rdoKamoku_6 As RadioButton
    Friend WithEvents rdoKamoku_5 As RadioButton
    Friend WithEvents rdoKamoku_4 As RadioButton
    Friend WithEvents rdoKamoku_3 As RadioButton
    Friend WithEvents rdoKamoku_2 As RadioButton
    Friend WithEvents rdoKamoku_1 As RadioButton
    Friend WithEvents chkJKMondaiNaiyouNot As CheckBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents lblJKNanidoNot As Label
    Friend WithEvents lboxJKNanido As ListBox
    Friend WithEvents chkJKNanidoNot As CheckBox
    Friend WithEvents btnJKNanido As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents lblJKKaitouNot As Label
    Friend WithEvents chkJKKaitouNot As CheckBox
    Friend WithEvents btnJKKaitou As Button
    Friend WithEvents lboxJKKaitou As ListBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents btnJKGakubu As Button
    Friend WithEvents cmbJKBunya As ComboBox
    Friend WithEvents Label49 As Label
    Friend WithEvents cmbJKKeitou As ComboBox
    Friend WithEvents Label48 As Label
    Friend WithEvents TabPage8 As TabPage
    Friend WithEvents btnJKKouki As Button
    Friend WithEvents btnJKZenki As Button
    Friend WithEvents btnJK_C As Button
    Friend WithEvents btnJK_B As Button
    Friend WithEvents btnJK_A As Button
    Friend WithEvents Label53 As Label
    Friend WithEvents btnJKMar As Button
    Friend WithEvents btnJKFeb As Button
    Friend WithEvents Label52 As Label
    Friend WithEvents btnJKJan As Button
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents btnTiiki As Button
    Friend WithEvents cmbJKTodoufuken As ComboBox
    Friend WithEvents cmbJKchiiki As ComboBox
    Friend WithEvents Label47 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents Label44 As Label
    Friend WithEvents cmbJKKana As ComboBox
    Friend WithEvents cmbJKKanaGyou As ComboBox
    Friend WithEvents Label43 As Label
    Friend WithEvents btnJKDaigaku As Button
    Friend WithEvents PanelLeftTop As Panel
    Friend WithEvents gboxListJunjo As GroupBox
    ''' <summary>
    ''' These two ordering options follow the same shared-container rule as the other radio groups,
    ''' so exactly one can be checked at a time once the user picks one.
    ''' </summary>
    Friend WithEvents rdo50OnJun As RadioButton
    Friend WithEvents rdoHidukeJun As RadioButton
    ''' <summary>
    ''' A ComboBox raises TextChanged as the user types and SelectedIndexChanged when a list item is
    ''' picked, so free text and choices from the list reach code through different events.
    ''' </summary>
    Friend WithEvents cboFreeWord As ComboBox
    Friend WithEvents btnGo As Button
    Friend WithEvents gboxKensakuTaisyou As GroupBox
    ''' <summary>
    ''' These four target options are each declared separately; code must test each one's Checked
    ''' property to find out which is selected, because no single field here holds the current
    ''' choice.
    ''' </summary>
    Friend WithEvents rdoBunrui As RadioButton
    Friend WithEvents rdoDaigaku As RadioButton
    Friend WithEvents rdoMondai As RadioButton
    Friend WithEvents rdoMemo As RadioButton
    ''' <summary>
    ''' Declared last here, but declaration order has no effect on docking or z-order; those come
    ''' from the order in which controls are added to their parent.
    ''' </summary>
    Friend WithEvents Panel5 As Panel
#End Region

End Class
