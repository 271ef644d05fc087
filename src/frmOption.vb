' Holds the options dialog's control fields and the window setup done when it is built. The
' constructor first runs InitializeComponent, then reads the form's window handle and removes the
' Close command from its window menu, so the title bar offers no way to dismiss the form. The
' controls are declared Friend WithEvents, so other code in the project can reach them and Handles
' clauses can bind to their events. A completion flag and two scroll points are private state for
' the rest of the class, and Dispose releases the components container before the base form cleans
' up.
Imports System.Runtime.InteropServices
Partial Public Class frmOption
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' TabControl1 and TabPage1 to TabPage4 are declared here; TabPage5 is declared further down,
    ''' among the update controls.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCan As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each year from 2000 through 2012 has four fields with the year in the name: a txtDir text
    ''' box, a btnDirEdit button, a chk check box and a chkUpdate check box. The sets are declared
    ''' out of order, and chk2009 comes last in the list, so search by year when adding or changing
    ''' one.
    ''' </summary>
    Friend WithEvents btnDirEdit2000 As System.Windows.Forms.Button
    Friend WithEvents txtDir2000 As System.Windows.Forms.TextBox
    Friend WithEvents btnDirEdit2001 As System.Windows.Forms.Button
    Friend WithEvents txtDir2001 As System.Windows.Forms.TextBox
    Friend WithEvents btnDirEdit2002 As System.Windows.Forms.Button
    Friend WithEvents txtDir2002 As System.Windows.Forms.TextBox
    Friend WithEvents btnDirEdit2003 As System.Windows.Forms.Button
    Friend WithEvents txtDir2003 As System.Windows.Forms.TextBox
    Friend WithEvents btnDirEdit2004 As System.Windows.Forms.Button
    Friend WithEvents txtDir2004 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is selected, so any code that reads the chosen format must
    ''' handle that case.
    ''' </summary>
    Friend WithEvents lboxSelectFormat As System.Windows.Forms.ListBox
    Friend WithEvents chkHistory As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Radio buttons exclude each other only within the same parent container, so which of these
    ''' act as one choice depends on where they are placed.
    ''' </summary>
    Friend WithEvents rdoManual As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAuto As System.Windows.Forms.RadioButton
    Friend WithEvents rdoIchitaro As System.Windows.Forms.RadioButton
    Friend WithEvents rdoWord As System.Windows.Forms.RadioButton
    Friend WithEvents chkOPutBikou As System.Windows.Forms.CheckBox
    Friend WithEvents chkOPutBunrui As System.Windows.Forms.CheckBox
    Friend WithEvents chkOPutJoken As System.Windows.Forms.CheckBox
    Friend WithEvents chkOPutMemo As System.Windows.Forms.CheckBox
    Friend WithEvents chkOPutNittei As System.Windows.Forms.CheckBox
    Friend WithEvents chkOPutNendo As System.Windows.Forms.CheckBox
    Friend WithEvents chkOPutFileNo As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The picture boxes picKaitouOnly, picMondaiOnly, picBetubetu and picKougo below share their
    ''' suffixes with these four radio buttons.
    ''' </summary>
    Friend WithEvents rdoKaitouOnly As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMondaiOnly As System.Windows.Forms.RadioButton
    Friend WithEvents rdoBetubetu As System.Windows.Forms.RadioButton
    Friend WithEvents rdoKougo As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPreDspOFF As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPreDspON As System.Windows.Forms.RadioButton
    Friend WithEvents chk2001 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2002 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2003 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2004 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2000 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' One FolderBrowserDialog field is declared for all thirteen year directory rows.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnDirEdit2005 As System.Windows.Forms.Button
    Friend WithEvents txtDir2005 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chk2005 As System.Windows.Forms.CheckBox
    Friend WithEvents picKougo As System.Windows.Forms.PictureBox
    Friend WithEvents picBetubetu As System.Windows.Forms.PictureBox
    Friend WithEvents picMondaiOnly As System.Windows.Forms.PictureBox
    Friend WithEvents picKaitouOnly As System.Windows.Forms.PictureBox
    Friend WithEvents rchJunjoSample As System.Windows.Forms.RichTextBox
    Friend WithEvents txtDir2006 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnDirEdit2006 As System.Windows.Forms.Button
    Friend WithEvents chk2006 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdoUpdateAuto As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUpdateManual As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUpdateWeek As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUpdateMonth As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUpdateFileAll As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUpdateFileParts As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUpdateFileManual As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chkUpdateFileWord As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdateFileIchitaro As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdateFilePDF As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdateFileTXT As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdateFileTXT0 As System.Windows.Forms.CheckBox
    Friend WithEvents rdoUpdateDay As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDir2007 As System.Windows.Forms.TextBox
    Friend WithEvents btnDirEdit2007 As System.Windows.Forms.Button
    Friend WithEvents chk2007 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2008 As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtDir2008 As System.Windows.Forms.TextBox
    Friend WithEvents btnDirEdit2008 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtDir2009 As System.Windows.Forms.TextBox
    Friend WithEvents btnDirEdit2009 As System.Windows.Forms.Button
    Friend WithEvents txtDir2010 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnDirEdit2010 As System.Windows.Forms.Button
    Friend WithEvents chk2010 As System.Windows.Forms.CheckBox
    Friend WithEvents gboxProxy As System.Windows.Forms.GroupBox
    Friend WithEvents chkUseProxy As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so the port must be converted wherever it is read or
    ''' written, and assigning a Value outside Minimum to Maximum throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents nudProxyPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtProxyURL As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents rdoTargetNotAll As System.Windows.Forms.RadioButton
    Friend WithEvents rdoTargetAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents btnDirEdit2011 As System.Windows.Forms.Button
    Friend WithEvents txtDir2011 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents chk2011 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdate2011 As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents chkUpdate2000 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdate2001 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdate2002 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdate2003 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdate2004 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdate2005 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdate2006 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdate2007 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdate2008 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdate2009 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdate2010 As System.Windows.Forms.CheckBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents btnDirEdit2012 As System.Windows.Forms.Button
    Friend WithEvents txtDir2012 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents chkUpdate2012 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2012 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTipPaperFormat As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenuStripPaperFormat As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' The delete item is a menu item rather than a control, so it is reached through the context
    ''' menu's Items and not through any Controls collection.
    ''' </summary>
    Friend WithEvents ToolStripMenuItemDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAddTemplate As System.Windows.Forms.Button
    Friend WithEvents chk2009 As System.Windows.Forms.CheckBox

    'フラグ
    Private bFinished As Boolean = False        'False:作業中(デフォルト) True:作業完了

    'スクロール
    Private mouseDownPoint As Point = Point.Empty
    ''' <summary>
    ''' Both points start as Point.Empty, which is (0,0) and also a valid client coordinate, so a
    ''' value of Empty alone cannot tell "not set" apart from a press at the top-left corner.
    ''' </summary>
    Private mouseTipsPoint As Point = Point.Empty

    ''' <summary>
    ''' With bRevert set to 0, GetSystemMenu returns a handle to this window's own editable copy of
    ''' the window menu; a nonzero value would reset the menu to the default and return zero.
    ''' </summary>
    <DllImport("USER32.DLL", EntryPoint:="GetSystemMenu")>
    Private Shared Function GetSystemMenu(ByVal hWnd As IntPtr, ByVal bRevert As Integer) As IntPtr
    End Function

    ''' <summary>
    ''' With MF_BYCOMMAND, nPosition is read as a command identifier rather than a zero-based
    ''' position.
    ''' </summary>
    <DllImport("USER32.DLL", EntryPoint:="RemoveMenu")>
    Private Shared Function RemoveMenu(ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    End Function

    ''' <summary>
    ''' These are the standard Win32 values for the Close system command and the by-command flag.
    ''' </summary>
    Private Shared SC_CLOSE As Integer = &HF060
    Private Shared MF_BYCOMMAND As Integer = &H0

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Reading Me.Handle creates the window if it does not exist yet, so the menu can be edited
        ' before the form is first shown. It comes after InitializeComponent so the handle is not
        ' created before the form's setup.
        Dim hMenu As IntPtr = GetSystemMenu(Me.Handle, 0)
        ' Removing SC_CLOSE also disables the title bar close box, which Windows ties to that
        ' command. The change belongs to this window handle only, so if the handle is ever
        ' recreated the Close item comes back.
        RemoveMenu(hMenu, SC_CLOSE, MF_BYCOMMAND)
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call; on the finalizer path, managed
        ' objects may already be gone, so components is left alone. The null check covers a form
        ' that never created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case so the form's own window and child controls are
        ' released.
        MyBase.Dispose(disposing)
    End Sub
End Class
