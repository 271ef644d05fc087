' Loads the program's settings from the Windows registry into shared module state: proxy settings
' into the pb_ fields, and per-subject folders, exam-year selections, test-making and web-update
' options, owner details and dialog switches into strctMySubject. Each per-subject key path ends
' with strctMySubject.sSubjectNameEN, so that field must be set before ReadRegistry runs, or every
' per-subject read targets the wrong key. Machine-wide values come from HKEY_LOCAL_MACHINE and
' user preferences from HKEY_CURRENT_USER, and unset values fall back to the defaults chosen
' inline. An unreadable install date is replaced by the current time and written back through
' SetRegValueUAC, and any other failure ends in a message box instead of propagating.
Option Explicit On

Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32
Imports System.Data.SqlClient

Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Runtime.Versioning


Imports System.Net.Sockets

Partial Module mdlCommon


    '============================================================================
    '   レジストリサブルーチン
    '============================================================================
    Private Sub ReadRegistry()

        ' Scratch string reused for every value that needs a default or a conversion before it is
        ' stored.
        Dim sTemp As String
        ' Everything from here to the end of the method shares one handler, so an exception skips
        ' every read after the failing one and those fields keep whatever they held before.
        Try
            '---------------------------------------------
            'システムに属するもの（LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012）
            '---------------------------------------------
            'システム非依存情報（LOCAL_MACHINE\SOFTWARE\LANRILOR\）
            'UseProxy
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012", "UseProxy", "")
            ' Registry.GetValue returns Nothing when the key itself is absent, and prefixing ""
            ' turns that into an empty string so ToLower cannot fail. IIf evaluates both branches,
            ' which is harmless only because sTemp is never Nothing here. Only the text "true", in
            ' any letter case, gives True: "True" gives True, but "1" or "yes" gives False.
            pb_bUseProxy = IIf(sTemp <> "", "true" = sTemp.ToLower, False)
            'ProxyURL
            pb_sProxyURL = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012", "ProxyURL", "")
            'ProxyPort
            pb_sProxyPort = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012", "ProxyPort", "80")
            '---------------------------------------------
            '科目に依存するもの（LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\CLASSNAME\）
            '---------------------------------------------
            'InstallDir
            strctMySubject.sInitInstallDir = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "InstallDir", "")
            'DatabaseDir
            strctMySubject.sDatabaseDir = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "DatabaseDir", "")
            'TempDir
            strctMySubject.sInitTempDir = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "TempDir", "")
            ' Keeps only the first character of the temp path, so "D:\Temp" gives "D" and an empty
            ' TempDir gives an empty drive.
            strctMySubject.sInitTempDrive = Left(strctMySubject.sInitTempDir, 1)
            'DataDir00～12（13年分）
            ReDim strctMySubject.sDataDir(12)
            ' The ReDim above gives 13 slots, 0 to 12, and slot n holds value DataDirnn. Each
            ' block below pairs that slot with the flag pb_bRefNone20nn for the same two digits.
            sTemp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "DataDir00", "")
            strctMySubject.sDataDir(0) = sTemp
            ' The flag is set only when a path is configured but its folder does not exist. An
            ' empty value skips the check, and VB string comparison treats Nothing as empty, so a
            ' missing key also skips it. These flags are only ever set to True here, never
            ' cleared.
            If "" <> sTemp AndAlso Directory.Exists(sTemp) = False Then pb_bRefNone2000 = True
            sTemp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "DataDir01", "")
            strctMySubject.sDataDir(1) = sTemp
            If "" <> sTemp AndAlso Directory.Exists(sTemp) = False Then pb_bRefNone2001 = True
            sTemp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "DataDir02", "")
            strctMySubject.sDataDir(2) = sTemp
            If "" <> sTemp AndAlso Directory.Exists(sTemp) = False Then pb_bRefNone2002 = True
            sTemp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "DataDir03", "")
            strctMySubject.sDataDir(3) = sTemp
            If "" <> sTemp AndAlso Directory.Exists(sTemp) = False Then pb_bRefNone2003 = True
            sTemp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "DataDir04", "")
            strctMySubject.sDataDir(4) = sTemp
            ' Same pattern for DataDir04: the path is stored even when its folder is missing, so
            ' callers must consult the flag before using it.
            If "" <> sTemp AndAlso Directory.Exists(sTemp) = False Then pb_bRefNone2004 = True
            sTemp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "DataDir05", "")
            strctMySubject.sDataDir(5) = sTemp
            If "" <> sTemp AndAlso Directory.Exists(sTemp) = False Then pb_bRefNone2005 = True
            sTemp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "DataDir06", "")
            strctMySubject.sDataDir(6) = sTemp
            If "" <> sTemp AndAlso Directory.Exists(sTemp) = False Then pb_bRefNone2006 = True
            sTemp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "DataDir07", "")
            strctMySubject.sDataDir(7) = sTemp
            If "" <> sTemp AndAlso Directory.Exists(sTemp) = False Then pb_bRefNone2007 = True
            sTemp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "DataDir08", "")
            strctMySubject.sDataDir(8) = sTemp
            If "" <> sTemp AndAlso Directory.Exists(sTemp) = False Then pb_bRefNone2008 = True
            sTemp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "DataDir09", "")
            strctMySubject.sDataDir(9) = sTemp
            If "" <> sTemp AndAlso Directory.Exists(sTemp) = False Then pb_bRefNone2009 = True
            sTemp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "DataDir10", "")
            strctMySubject.sDataDir(10) = sTemp
            If "" <> sTemp AndAlso Directory.Exists(sTemp) = False Then pb_bRefNone2010 = True
            sTemp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "DataDir11", "")
            strctMySubject.sDataDir(11) = sTemp
            If "" <> sTemp AndAlso Directory.Exists(sTemp) = False Then pb_bRefNone2011 = True
            sTemp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "DataDir12", "")
            strctMySubject.sDataDir(12) = sTemp
            ' Last of the 13 year folders; DataDir12 sets pb_bRefNone2012.
            If "" <> sTemp AndAlso Directory.Exists(sTemp) = False Then pb_bRefNone2012 = True
            'SourceDir
            strctMySubject.sSourceDir = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "SourceDir", "")
            '---------------------------------------------
            'ユーザーに依存するもの（HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\CLASSNAME\）
            '---------------------------------------------
            'DefaultTemplate
            strctMySubject.sDefTemplate = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "DefaultTemplate", "")
            'IndexSelect
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "IndexSelect", "")
            ' An unset IndexSelect falls back to "Normal".
            strctMySubject.sZenbunKensakuPreView = IIf(sTemp <> "", sTemp, "Normal")
            'InstallFlag
            strctMySubject.sInstallFlag = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "InstallFlag", "")
            '出題年度(b2000～)
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "Select00", "")
            ' Select00 to Select12 map one-to-one onto b2000 to b2012, and an unset value leaves
            ' that year unselected.
            strctMySubject.b2000 = IIf(sTemp <> "", "true" = sTemp.ToLower, False)
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "Select01", "")
            strctMySubject.b2001 = IIf(sTemp <> "", "true" = sTemp.ToLower, False)
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "Select02", "")
            strctMySubject.b2002 = IIf(sTemp <> "", "true" = sTemp.ToLower, False)
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "Select03", "")
            strctMySubject.b2003 = IIf(sTemp <> "", "true" = sTemp.ToLower, False)
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "Select04", "")
            strctMySubject.b2004 = IIf(sTemp <> "", "true" = sTemp.ToLower, False)
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "Select05", "")
            strctMySubject.b2005 = IIf(sTemp <> "", "true" = sTemp.ToLower, False)
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "Select06", "")
            ' Select06 feeds b2006 with the same rule: only a case-insensitive "true" selects the
            ' year.
            strctMySubject.b2006 = IIf(sTemp <> "", "true" = sTemp.ToLower, False)
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "Select07", "")
            strctMySubject.b2007 = IIf(sTemp <> "", "true" = sTemp.ToLower, False)
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "Select08", "")
            strctMySubject.b2008 = IIf(sTemp <> "", "true" = sTemp.ToLower, False)
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "Select09", "")
            strctMySubject.b2009 = IIf(sTemp <> "", "true" = sTemp.ToLower, False)
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "Select10", "")
            strctMySubject.b2010 = IIf(sTemp <> "", "true" = sTemp.ToLower, False)
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "Select11", "")
            strctMySubject.b2011 = IIf(sTemp <> "", "true" = sTemp.ToLower, False)
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "Select12", "")
            ' Last year selection; Select12 sets b2012.
            strctMySubject.b2012 = IIf(sTemp <> "", "true" = sTemp.ToLower, False)
            'TestMakeOption
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "TestMakeOption", "")
            ' An unset TestMakeOption becomes "Auto".
            strctMySubject.sTestMakeOption = IIf(sTemp <> "", sTemp, "Auto")
            'TestMakeRecord
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "TestMakeRecord", "")
            ' TestMakeRecord is stored in sTestMakeHistory, with "yes" when unset.
            strctMySubject.sTestMakeHistory = IIf(sTemp <> "", sTemp, "yes")
            'TestMondaiOrder
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "TestMondaiOrder", "")
            ' Val reads only the leading number, so "2" gives 2, "3x" gives 3 and non-numeric text
            ' gives 0, the same as the unset default. IIf returns Object, which is converted
            ' implicitly to the field's type.
            strctMySubject.iTestMakeOrder = IIf(sTemp <> "", Val(sTemp), 0)
            'TestOutputInfo (使用しない)
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "TestOutputInfo", "")
            ' The comment above marks this value unused, but it is still loaded, with "11100000"
            ' as the fallback when unset.
            strctMySubject.sTestOutPutInfo = IIf(sTemp <> "", sTemp, "11100000")
            'WebParts Application file パスは 科目固有フォルダ内の sdat
            strctMySubject.sInitWpApp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "WpApp", "")
            'Webアップデート実行モード(1:標準 2:本体のみ 3:データのみ 4:本体・マスター 5:本体・各種・マスター 6:データ・本体・各種）
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "WebUpdateMode", "")
            ' Only an empty value gets the default of 1. Non-numeric text passes through Val as 0,
            ' which is not one of the modes listed above.
            strctMySubject.iUpdateMode = IIf(sTemp <> "", Val(sTemp), 1)
            'Webアップデートファイル指定 (1:XAM JC_DAT00～09) + (4:SD_FUNC) + (8:SD_XAM8) + (16:SD_SAMP)
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "WebUpdateFile", "")
            ' Stored as text exactly as read. An unset value takes the fixed "10011111" string.
            strctMySubject.sUpdateFile = IIf(sTemp <> "", sTemp, "10011111")
            'Webアップデートデータ対象年度
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "WebUpdateYear", "")
            ' IIf evaluates both branches, so PadLeft runs even when its result is discarded. A
            ' value shorter than 8 characters is left-padded with zeros, so "101" becomes
            ' "00000101" and an empty value becomes "00000000". PadLeft never truncates, so a
            ' longer value is kept whole.
            strctMySubject.sUpdateYear = IIf(sTemp <> "" And sTemp.Length = 8, sTemp, sTemp.PadLeft(8, "0"c))

            '---------------------------------------------
            '科目所有者情報 （LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\CLASSNAME\INFO）
            '---------------------------------------------
            strctMySubject.sCompanyName = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN & "\INFO", "COMPANYNAME", "")
            ' Owner details come from the INFO subkey under the subject and are stored without a
            ' Nothing-to-empty conversion or a default.
            strctMySubject.sProductName = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN & "\INFO", "ProductName", "")
            strctMySubject.sProductVersion = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN & "\INFO", "ProductVersion", "")
            strctMySubject.sUserName = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN & "\INFO", "USERNAME", "")
            strctMySubject.sRegKey = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN & "\INFO", "REGKEY", "")
            ' The registry value name is SerialNum, stored in sSerialKey.
            strctMySubject.sSerialKey = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN & "\INFO", "SerialNum", "")
            ' UserLevel is per-user, unlike the machine-wide INFO values around it.
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "UserLevel", "")
            ' An unset user level becomes "normal".
            strctMySubject.sUserLevel = IIf(sTemp <> "", sTemp, "normal")
            ' Unlike the other reads, there is no "" prefix here; a missing INSTDATE gives an
            ' empty string, which CDate cannot parse.
            sTemp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN & "\INFO", "INSTDATE", "")
            ' This inner handler catches only the date conversion, so a bad or missing date takes
            ' the recovery path below and does not reach the outer message box.
            Try
                ' CDate parses the text using the current culture's date rules.
                strctMySubject.dtInstallDate = CDate(sTemp)
            Catch ex As Exception
                ' The current moment becomes the install date for this run.
                strctMySubject.dtInstallDate = Now
                ' The INSTDATE write is bracketed by identical calls with True as the first
                ' argument. Only the third call's result is checked below.
                SetRegValueUAC(True, True, "", "", "")
                ' Stores the new date under the INFO subkey, formatted with FORMAT_DATETIME. This
                ' is the text the INSTDATE read above will parse on the next run.
                SetRegValueUAC(False, True, "INFO", "INSTDATE", Format(strctMySubject.dtInstallDate, FORMAT_DATETIME))
                ' Only this call's Boolean result is checked; False shows the could-not-save
                ' warning, but the in-memory date stays set either way.
                If SetRegValueUAC(False, True, "", "", "") = False Then MsgBox("設定内容を保存できませんでした", MsgBoxStyle.Exclamation, MSGTTL_ERR)
                ' Repeats the opening call, closing the sequence whether or not the save
                ' succeeded.
                SetRegValueUAC(True, True, "", "", "")
            End Try

            'ダイアログ表示 
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "EnableRegDialog", "")
            ' Unlike the year selections, an unset value defaults to True, so the dialog is shown
            ' unless the value is explicitly something other than "true".
            strctMySubject.bEnableRegDialog = IIf(sTemp <> "", "true" = sTemp.ToLower, True)
            '年度選択ダイアログ表示 
            sTemp = "" & My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN, "EnableNendoDialog", "")
            ' The year-selection dialog uses the same rule: it is enabled unless the stored text
            ' is present and not "true".
            strctMySubject.bEnableNendoDialog = IIf(sTemp <> "", "true" = sTemp.ToLower, True)


        Catch ex As Exception
            ' Reports the failure through the VB Err object, which reflects the caught exception,
            ' and then returns normally. Callers are not told that the settings may be only partly
            ' loaded.
            MsgBox("(ReadRegistry)エラー：" & Err.Number & vbCrLf & Err.Description)
        End Try


    End Sub

End Module
