Option Strict Off
Option Explicit On

Partial Module mdlCommon
    '*********************************************************************
    '　構造体定義
    '*********************************************************************
    'Windows OS Platform ID
    Public Enum WindowsPlatformID
        ''' <summary>
        ''' Only OTHER is given a value, so the others count up from it: WINDOWS_95 is 1 and
        ''' WINDOWS_7 is 9. Inserting a member shifts every later value.
        ''' </summary>
        OTHER = 0
        WINDOWS_95
        WINDOWS_98
        WINDOWS_ME
        WINDOWS_NT4
        WINDOWS_2000
        WINDOWS_XP
        WINDOWS_SERVER2003
        WINDOWS_VISTA
        WINDOWS_7
    End Enum

    '科目情報（レジストリ設定）
    Public Structure SUBJECT
        ''' <summary>
        ''' This name is appended to the current user's registry path, so each subject keeps its
        ''' settings in its own subkey.
        ''' </summary>
        Dim sSubjectNameEN As String
        Dim sSubjectNameJP As String
        Dim sInitInstallDir As String
        Dim sDatabaseDir As String
        Dim sInitTempDir As String
        Dim sInitTempDrive As String
        Dim sDataDir() As String
        Dim sSourceDir As String
        Dim sDefTemplate As String
        Dim sZenbunKensakuPreView As String
        Dim sInstallFlag As String
        Dim b2000 As Boolean
        Dim b2001 As Boolean
        Dim b2002 As Boolean
        Dim b2003 As Boolean
        Dim b2004 As Boolean
        Dim b2005 As Boolean
        Dim b2006 As Boolean
        Dim b2007 As Boolean
        Dim b2008 As Boolean
        Dim b2009 As Boolean
        Dim b2010 As Boolean
        Dim b2011 As Boolean
        Dim b2012 As Boolean
        Dim sTestMakeOption As String
        Dim sTestMakeHistory As String
        Dim iTestMakeOrder As Integer
        Dim sTestOutPutInfo As String
        Dim sInitWpApp As String
        Dim iUpdateMode As Integer
        Dim sUpdateFile As String
        Dim sUpdateYear As String
        Dim sCompanyName As String
        Dim sProductName As String
        Dim sProductVersion As String
        Dim sUserName As String
        ''' <summary>
        ''' The copy counts as registered only when both keys are non-blank and the key generated
        ''' from sSerialKey equals this one. A mismatch rewrites the registration info.
        ''' </summary>
        Dim sRegKey As String
        Dim sSerialKey As String
        ''' <summary>
        ''' While unregistered, the days from now to this date plus 30 give the remaining count,
        ''' floored at 0.
        ''' </summary>
        Dim dtInstallDate As Date
        ''' <summary>
        ''' Only the exact value "admin" lets the options writer store data folders and proxy
        ''' settings.
        ''' </summary>
        Dim sUserLevel As String
        Dim bEnableRegDialog As Boolean
        Dim bEnableNendoDialog As Boolean
    End Structure

    'オプション画面のコントロール参照
    Public Structure SET_OPTION
        ''' <summary>
        ''' One trailing As gives every name in the list that type, so all of these are TextBox.
        ''' When txtDir2012 is Nothing, the admin writer skips every folder box.
        ''' </summary>
        Dim txtDir2000, txtDir2001, txtDir2002, txtDir2003, txtDir2004, txtDir2005, txtDir2006 As TextBox
        Dim txtDir2007, txtDir2008, txtDir2009, txtDir2010, txtDir2011, txtDir2012 As TextBox
        ''' <summary>
        ''' If chkUpdate2004 is Nothing, the writer reads none of these and stores eight zeros as
        ''' WebUpdateYear.
        ''' </summary>
        Dim chkUpdate2004, chkUpdate2005, chkUpdate2006, chkUpdate2007 As CheckBox
        Dim chkUpdate2008, chkUpdate2009, chkUpdate2010, chkUpdate2011 As CheckBox
        Dim rdoWord, rdoIchitaro, rdoAuto, rdoManual As RadioButton
        Dim lboxSelectFormat As ListBox
        ''' <summary>
        ''' These map to 0, 1 and 2 in order; when none is checked, 3 is stored, whether or not
        ''' rdoKaitouOnly is set.
        ''' </summary>
        Dim rdoKougo, rdoBetubetu, rdoMondaiOnly, rdoKaitouOnly As RadioButton
        Dim chkHistory, chkOPutFileNo, chkOPutNendo, chkOPutNittei, chkOPutMemo As CheckBox
        Dim chkOPutJoken, chkOPutBunrui, chkOPutBikou As CheckBox
        Dim chk2000, chk2001, chk2002, chk2003, chk2004, chk2005, chk2006 As CheckBox
        Dim chk2007, chk2008, chk2009, chk2010, chk2011, chk2012 As CheckBox
        Dim rdoPreDspON, rdoPreDspOFF As RadioButton
        Dim rdoUpdateAuto, rdoUpdateDay, rdoUpdateWeek, rdoUpdateMonth, rdoUpdateManual As RadioButton
        Dim rdoTargetAll, rdoTargetNotAll As RadioButton
        Dim rdoUpdateFileAll, rdoUpdateFileParts, rdoUpdateFileManual As RadioButton
        ''' <summary>
        ''' With rdoTargetNotAll checked, the eight flags from these and the three file buttons have
        ''' 0 mapped to 2 and 1 to 3, e.g. "10010000" becomes "32232222".
        ''' </summary>
        Dim chkUpdateFileWord, chkUpdateFileIchitaro, chkUpdateFilePDF, chkUpdateFileTXT, chkUpdateFileTXT0 As CheckBox
        Dim chkUseProxy As CheckBox
        Dim txtProxyURL As TextBox
        Dim nudProxyPort As NumericUpDown
    End Structure

    '年度別の有効フラグ
    Public Structure YEAR_OF_ENABLED
        Dim b2000 As Boolean
        Dim b2001 As Boolean
        Dim b2002 As Boolean
        Dim b2003 As Boolean
        Dim b2004 As Boolean
        Dim b2005 As Boolean
        Dim b2006 As Boolean
        Dim b2007 As Boolean
        Dim b2008 As Boolean
        Dim b2009 As Boolean
        Dim b2010 As Boolean
        Dim b2011 As Boolean
        Dim b2012 As Boolean
    End Structure

    'Webアップデート履歴（WebUpdateLog の１行）
    Public Structure UPDATE_LOG
        Dim Nendo As Integer
    End Structure
End Module
