Option Explicit On
'********************************************************************************
'   機能　：　試験検定問題説明プログラムの共通定数等を定義するモジュール　
'     Ver.2.0
'********************************************************************************

Imports System.Math
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports System.Management
Imports System.Security.AccessControl
Imports System.Data.OleDb
Imports System.String

Partial Module mdlCommon

    '------------------------------------------------------------------------------
    'メソッド名     :GetOldXamDataDir
    '処理概要       :以前のバージョンのXAMフォルダがある場合、そのデータフォルダを
    '                :継承
    '戻り値         : 
    '備考           :
    '------------------------------------------------------------------------------
    Public Function GetOldXamDataDir(ByRef typObject As SET_OPTION) As Boolean
        ' The result is True on every path except an exception. That includes a user who is not an
        ' administrator, finding no older edition, and the user answering No.
        GetOldXamDataDir = True
        ' The Try covers the registry reads, the prompt, every SetRegValueUAC call and every
        ' checkbox change. A failure in any of them goes to the single Catch below, including one
        ' raised by an event handler that a Checked change runs. An Exit Function inside the Try
        ' leaves without an exception, so the caller gets the True assigned just above on those
        ' early paths.
        Try
            ' Without this guard, ToLower on a missing user level would throw, and the Catch would
            ' report it as an error.
            If IsNothing(strctMySubject.sUserLevel) = True Then Exit Function
            ' Lower-casing first makes the check case-insensitive, so "Admin" and "ADMIN" also
            ' pass. Every other level skips the whole carry-over and still returns True.
            If strctMySubject.sUserLevel.ToLower = "admin" Then

                ' sSubDir holds one DataDirNN value at a time and is reused for all 75 reads
                ' below. XAM2002 gives three names, XAM2003 four, and each newer edition one more,
                ' up to twelve from XAM2011, so 3 + 4 + ... + 12 = 75. Each read overwrites
                ' sSubDir before it is tested, so no value carries from one block into the next.
                Dim sSubDir As String
                ' s has to start empty because the inner IIf in each detection line tests it to
                ' choose between the "Xam" prefix and a "/year" suffix. After detection, s serves
                ' only for the early exit and the prompt text, and nothing below reads it again.
                Dim s As String = ""
                ' Each check adds text only when that edition's key has a non-empty InstallDir. A
                ' missing key makes GetValue return Nothing, which compares equal to "" and so
                ' also adds nothing. The inner IIf gives the first edition found a "Xam" prefix
                ' and each later one just "/year". For example, with only XAM2003 and XAM2005
                ' installed, s becomes "Xam2003/2005". IIf evaluates both branches, which is
                ' harmless here because they are plain strings.
                s = s & IIf("" = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2002\" & strctMySubject.sSubjectNameEN, "InstallDir", ""), "", IIf("" = s, "Xam2002", "/2002"))
                ' Each edition is tested on its own, so a missing edition leaves no gap in the
                ' text. With only XAM2002 and XAM2004 installed, s goes from "" to "Xam2002", this
                ' XAM2003 test adds nothing, and the next line makes it "Xam2002/2004". IIf
                ' returns an Object, and & turns it back into text.
                s = s & IIf("" = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2003\" & strctMySubject.sSubjectNameEN, "InstallDir", ""), "", IIf("" = s, "Xam2003", "/2003"))
                ' Detection looks only at InstallDir, but the copying below reads DataDirNN under
                ' every edition key, whether or not that edition was listed here. So an edition
                ' can appear in the prompt yet add no path when its DataDirNN values are empty or
                ' rejected. An edition with no InstallDir can still add paths once any other
                ' edition has made s non-empty.
                s = s & IIf("" = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2004\" & strctMySubject.sSubjectNameEN, "InstallDir", ""), "", IIf("" = s, "Xam2004", "/2004"))
                ' Every key path ends in the same sSubjectNameEN, so editions are found per
                ' subject. An edition installed only under another subject's subkey adds nothing
                ' to s here, and the copy blocks do not read its values either.
                s = s & IIf("" = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2005\" & strctMySubject.sSubjectNameEN, "InstallDir", ""), "", IIf("" = s, "Xam2005", "/2005"))
                s = s & IIf("" = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2006\" & strctMySubject.sSubjectNameEN, "InstallDir", ""), "", IIf("" = s, "Xam2006", "/2006"))
                ' The order of these ten tests decides only the text: the oldest edition found
                ' gets the prefix. It has no bearing on which paths are copied or in what order,
                ' because the blocks below fix that order.
                s = s & IIf("" = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2007\" & strctMySubject.sSubjectNameEN, "InstallDir", ""), "", IIf("" = s, "Xam2007", "/2007"))
                ' The "" default passed to GetValue matches the "" in the test. So an InstallDir
                ' that is missing under a key that exists, and an InstallDir that is present but
                ' empty, both count as not installed.
                s = s & IIf("" = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2008\" & strctMySubject.sSubjectNameEN, "InstallDir", ""), "", IIf("" = s, "Xam2008", "/2008"))
                s = s & IIf("" = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2009\" & strctMySubject.sSubjectNameEN, "InstallDir", ""), "", IIf("" = s, "Xam2009", "/2009"))
                s = s & IIf("" = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2010\" & strctMySubject.sSubjectNameEN, "InstallDir", ""), "", IIf("" = s, "Xam2010", "/2010"))
                ' XAM2011 is the last edition tested. If it is the only one installed, s is still
                ' "" when its test runs, so s becomes "Xam2011" with the prefix rather than
                ' "/2011".
                s = s & IIf("" = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2011\" & strctMySubject.sSubjectNameEN, "InstallDir", ""), "", IIf("" = s, "Xam2011", "/2011"))
                ' If no older edition has an InstallDir, there is nothing to offer, so the user is
                ' never prompted and no registry value is written.
                If "" = s Then Exit Function

                ' The prompt lists the editions found, for example "Xam2003/2005". Answering No
                ' returns before any SetRegValueUAC call, so nothing is copied and no checkbox
                ' changes.
                If DialogResult.No = MessageBox.Show(s & "の問題データフォルダ設定を継承しますか？", PROJECT_NAME & strctMySubject.sSubjectNameJP & "　メッセージ", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then Exit Function

                ' This same call, with True as the first argument and empty name and value, is
                ' made once before any value is copied and again at the end. Every copy in between
                ' passes False as the first argument.
                Call SetRegValueUAC(True, True, "", "", "")

                ' From here, each edition XAM20YY is read for DataDir00 through DataDirYY, so
                ' every newer edition has one more value name than the one before it. The value
                ' name's two digits give the year passed to IsExistDataDir and the flag and
                ' checkbox that get set. For example, DataDir05 goes with year 2005, b2005 and
                ' chk2005. Editions run oldest to newest, so when several editions hold the same
                ' DataDirNN, the newest edition's path is the last one passed to SetRegValueUAC.
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2002\" & strctMySubject.sSubjectNameEN, "DataDir00", ""))
                ' CStr turns a missing key or value into "", so both the "not present" and the
                ' "present but empty" cases are skipped here. The same applies to every block
                ' below.
                If Not sSubDir = "" Then
                    ' Only paths that IsExistDataDir accepts for this year are carried over.
                    ' Rejected paths are skipped silently, and the scan goes on to the next value.
                    If IsExistDataDir(2000, sSubDir) Then
                        ' The value name is passed through unchanged, so a path read from
                        ' DataDirNN in the old edition is stored under the same DataDirNN name.
                        ' This keeps each stored path tied to the same year.
                        Call SetRegValueUAC(False, True, "", "DataDir00", sSubDir)
                        ' The module flag and the form checkbox are always set together, and only
                        ' to True. A year with no usable folder in any edition keeps whatever
                        ' state it had before this call. Both are set only after IsExistDataDir
                        ' accepts the path.
                        strctMySubject.b2000 = True
                        ' typObject is passed ByRef, but the function only changes controls it
                        ' exposes and never assigns typObject itself, so the caller's variable
                        ' still refers to the same object afterwards. Setting Checked to True
                        ' raises CheckedChanged only when the box was unchecked. Later editions
                        ' that tick the same box again therefore do not fire that event a second
                        ' time.
                        typObject.chk2000.Checked = True
                    End If
                End If
                ' Every block from here has the same steps: read one value name, skip it when
                ' empty, check it with the matching year, pass it on, then set the flag and the
                ' box. Here the set is DataDir01, 2001, b2001 and chk2001. Changing one of the
                ' four means changing the other three, both in this block and in each newer
                ' edition's copy of it.
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2002\" & strctMySubject.sSubjectNameEN, "DataDir01", ""))
                ' In VB, = binds tighter than Not, so this reads as Not (sSubDir = ""). A string
                ' that is Nothing also compares equal to "" with =, so a missing key and an empty
                ' value both skip the block without calling IsExistDataDir.
                If Not sSubDir = "" Then
                    ' The year is passed as the full four-digit number, not the two digits in the
                    ' value name, so DataDir01 pairs with 2001. IsExistDataDir never receives an
                    ' empty path, because the test just above filters those out.
                    If IsExistDataDir(2001, sSubDir) Then
                        ' The path is passed before the flag and the box are touched. If this call
                        ' throws, b2001 and chk2001 stay as they were for this edition and control
                        ' jumps to the Catch. By then the opening SetRegValueUAC(True, True, "",
                        ' "", "") call has already run.
                        Call SetRegValueUAC(False, True, "", "DataDir01", sSubDir)
                        ' b2001 turns True as soon as any edition's DataDir01 is accepted. Ten
                        ' editions carry this name, and one accepted path among the ten is enough.
                        ' Nothing in this function sets the flag back to False.
                        strctMySubject.b2001 = True
                        ' Windows Forms supports changing a control's Checked property only on the
                        ' thread that created the control. This function also shows dialogs, so it
                        ' has to be called on the thread that owns typObject's controls.
                        typObject.chk2001.Checked = True
                    End If
                End If
                ' DataDir02 is the last name read from XAM2002. No XAM2002 block reads DataDir03,
                ' so year 2003 can only come from XAM2003 or a newer edition.
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2002\" & strctMySubject.sSubjectNameEN, "DataDir02", ""))
                If Not sSubDir = "" Then
                    ' The year literal and the value name stay in step only because they are
                    ' written side by side: 2002 here must match "DataDir02" in the read above and
                    ' in the call below. If they differ, one year's path is validated and then
                    ' stored under another year's name.
                    If IsExistDataDir(2002, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir02", sSubDir)
                        ' strctMySubject is not declared in this function. The user level, both
                        ' subject names and every b20NN flag are read from or written to that one
                        ' shared value, so the flags set here can be seen outside this function.
                        strctMySubject.b2002 = True
                        typObject.chk2002.Checked = True
                    End If
                End If

                ' XAM2003 adds DataDir03, for year 2003, on top of the three names read from
                ' XAM2002.
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2003\" & strctMySubject.sSubjectNameEN, "DataDir00", ""))
                ' XAM2003's DataDir00 is read after XAM2002's. When both are accepted,
                ' SetRegValueUAC is called twice with the name "DataDir00": first with the XAM2002
                ' path, then with the XAM2003 path.
                If Not sSubDir = "" Then
                    ' IsExistDataDir runs once for each non-empty value, even when an older
                    ' edition already supplied the very same path. An identical path found in two
                    ' editions is therefore checked twice and passed twice.
                    If IsExistDataDir(2000, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir00", sSubDir)
                        strctMySubject.b2000 = True
                        typObject.chk2000.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2003\" & strctMySubject.sSubjectNameEN, "DataDir01", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2001, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir01", sSubDir)
                        strctMySubject.b2001 = True
                        typObject.chk2001.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2003\" & strctMySubject.sSubjectNameEN, "DataDir02", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2002, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir02", sSubDir)
                        strctMySubject.b2002 = True
                        typObject.chk2002.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2003\" & strctMySubject.sSubjectNameEN, "DataDir03", ""))
                If Not sSubDir = "" Then
                    ' Nine editions can set b2003 and chk2003, XAM2003 through XAM2011. On a
                    ' machine where only XAM2002 holds data, this block and its newer copies find
                    ' nothing, and chk2003 keeps its earlier state.
                    If IsExistDataDir(2003, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir03", sSubDir)
                        strctMySubject.b2003 = True
                        typObject.chk2003.Checked = True
                    End If
                End If

                ' XAM2004 reads DataDir00 through DataDir04. A path found here for years 2000 to
                ' 2003 is passed after, and so follows, any path found for the same name in
                ' XAM2002 or XAM2003.
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2004\" & strctMySubject.sSubjectNameEN, "DataDir00", ""))
                ' The number of editions read for a year falls by one for each year after 2002.
                ' Years 2000, 2001 and 2002 are read from all ten editions, 2004 from eight
                ' (XAM2004 to XAM2011), 2008 from four, and 2011 from one. The total is 10 + 10 +
                ' 10 + 9 + 8 + 7 + 6 + 5 + 4 + 3 + 2 + 1 = 75 reads.
                If Not sSubDir = "" Then
                    If IsExistDataDir(2000, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir00", sSubDir)
                        strctMySubject.b2000 = True
                        typObject.chk2000.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2004\" & strctMySubject.sSubjectNameEN, "DataDir01", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2001, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir01", sSubDir)
                        ' b2001 may already be True from XAM2002 or XAM2003, and assigning True
                        ' again leaves it unchanged. So the flag alone cannot tell which edition,
                        ' or how many, supplied an accepted path.
                        strctMySubject.b2001 = True
                        typObject.chk2001.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2004\" & strctMySubject.sSubjectNameEN, "DataDir02", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2002, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir02", sSubDir)
                        strctMySubject.b2002 = True
                        typObject.chk2002.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2004\" & strctMySubject.sSubjectNameEN, "DataDir03", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2003, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir03", sSubDir)
                        strctMySubject.b2003 = True
                        typObject.chk2003.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2004\" & strctMySubject.sSubjectNameEN, "DataDir04", ""))
                If Not sSubDir = "" Then
                    ' A rejected value does not undo an earlier accepted one. Suppose XAM2004
                    ' holds an accepted DataDir04 path and XAM2008 holds one that
                    ' IsExistDataDir(2004, ...) rejects. The XAM2004 path is then the last one
                    ' passed for DataDir04, and b2004 stays True from that first pass.
                    If IsExistDataDir(2004, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir04", sSubDir)
                        strctMySubject.b2004 = True
                        typObject.chk2004.Checked = True
                    End If
                End If

                ' XAM2005 reads DataDir00 through DataDir05 and is the first edition to carry year
                ' 2005.
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2005\" & strctMySubject.sSubjectNameEN, "DataDir00", ""))
                ' XAM2005's six reads run even when XAM2005 was not listed in the prompt. If its
                ' key is absent, each read gives an empty result and all six blocks fall through
                ' without any call.
                If Not sSubDir = "" Then
                    If IsExistDataDir(2000, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir00", sSubDir)
                        strctMySubject.b2000 = True
                        typObject.chk2000.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2005\" & strctMySubject.sSubjectNameEN, "DataDir01", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2001, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir01", sSubDir)
                        strctMySubject.b2001 = True
                        typObject.chk2001.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2005\" & strctMySubject.sSubjectNameEN, "DataDir02", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2002, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir02", sSubDir)
                        strctMySubject.b2002 = True
                        typObject.chk2002.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2005\" & strctMySubject.sSubjectNameEN, "DataDir03", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2003, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir03", sSubDir)
                        strctMySubject.b2003 = True
                        typObject.chk2003.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2005\" & strctMySubject.sSubjectNameEN, "DataDir04", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2004, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir04", sSubDir)
                        strctMySubject.b2004 = True
                        typObject.chk2004.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2005\" & strctMySubject.sSubjectNameEN, "DataDir05", ""))
                If Not sSubDir = "" Then
                    ' Suppose one DataDir05 path is accepted under XAM2005 and another under
                    ' XAM2009. SetRegValueUAC is then called twice for "DataDir05", with the
                    ' XAM2005 path first, and b2005 and chk2005 are set True on both passes.
                    If IsExistDataDir(2005, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir05", sSubDir)
                        strctMySubject.b2005 = True
                        typObject.chk2005.Checked = True
                    End If
                End If

                ' XAM2006 reads DataDir00 through DataDir06 and is the first edition to carry year
                ' 2006.
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2006\" & strctMySubject.sSubjectNameEN, "DataDir00", ""))
                ' XAM2006 gets seven reads, DataDir00 through DataDir06, one more than XAM2005.
                If Not sSubDir = "" Then
                    If IsExistDataDir(2000, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir00", sSubDir)
                        strctMySubject.b2000 = True
                        typObject.chk2000.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2006\" & strctMySubject.sSubjectNameEN, "DataDir01", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2001, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir01", sSubDir)
                        strctMySubject.b2001 = True
                        typObject.chk2001.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2006\" & strctMySubject.sSubjectNameEN, "DataDir02", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2002, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir02", sSubDir)
                        strctMySubject.b2002 = True
                        typObject.chk2002.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2006\" & strctMySubject.sSubjectNameEN, "DataDir03", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2003, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir03", sSubDir)
                        strctMySubject.b2003 = True
                        typObject.chk2003.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2006\" & strctMySubject.sSubjectNameEN, "DataDir04", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2004, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir04", sSubDir)
                        strctMySubject.b2004 = True
                        typObject.chk2004.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2006\" & strctMySubject.sSubjectNameEN, "DataDir05", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2005, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir05", sSubDir)
                        strctMySubject.b2005 = True
                        typObject.chk2005.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2006\" & strctMySubject.sSubjectNameEN, "DataDir06", ""))
                If Not sSubDir = "" Then
                    ' Year 2006 first appears in this block. Its path can come from six editions,
                    ' XAM2006 through XAM2011, and each one is checked with IsExistDataDir(2006,
                    ' ...).
                    If IsExistDataDir(2006, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir06", sSubDir)
                        strctMySubject.b2006 = True
                        typObject.chk2006.Checked = True
                    End If
                End If

                ' XAM2007 reads DataDir00 through DataDir07 and is the first edition to carry year
                ' 2007.
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2007\" & strctMySubject.sSubjectNameEN, "DataDir00", ""))
                ' XAM2007 gets eight reads. As with every edition, its blocks carry on after an
                ' empty or rejected value, so one unusable name does not stop the rest of this
                ' edition.
                If Not sSubDir = "" Then
                    If IsExistDataDir(2000, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir00", sSubDir)
                        strctMySubject.b2000 = True
                        typObject.chk2000.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2007\" & strctMySubject.sSubjectNameEN, "DataDir01", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2001, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir01", sSubDir)
                        strctMySubject.b2001 = True
                        typObject.chk2001.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2007\" & strctMySubject.sSubjectNameEN, "DataDir02", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2002, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir02", sSubDir)
                        strctMySubject.b2002 = True
                        typObject.chk2002.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2007\" & strctMySubject.sSubjectNameEN, "DataDir03", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2003, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir03", sSubDir)
                        strctMySubject.b2003 = True
                        typObject.chk2003.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2007\" & strctMySubject.sSubjectNameEN, "DataDir04", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2004, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir04", sSubDir)
                        strctMySubject.b2004 = True
                        typObject.chk2004.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2007\" & strctMySubject.sSubjectNameEN, "DataDir05", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2005, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir05", sSubDir)
                        strctMySubject.b2005 = True
                        typObject.chk2005.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2007\" & strctMySubject.sSubjectNameEN, "DataDir06", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2006, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir06", sSubDir)
                        strctMySubject.b2006 = True
                        typObject.chk2006.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2007\" & strctMySubject.sSubjectNameEN, "DataDir07", ""))
                If Not sSubDir = "" Then
                    ' Five editions can supply year 2007, XAM2007 through XAM2011. This is the
                    ' first of those five checks.
                    If IsExistDataDir(2007, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir07", sSubDir)
                        strctMySubject.b2007 = True
                        typObject.chk2007.Checked = True
                    End If
                End If

                ' XAM2008 reads DataDir00 through DataDir08 and is the first edition to carry year
                ' 2008.
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2008\" & strctMySubject.sSubjectNameEN, "DataDir00", ""))
                ' XAM2008 gets nine reads, DataDir00 through DataDir08.
                If Not sSubDir = "" Then
                    If IsExistDataDir(2000, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir00", sSubDir)
                        strctMySubject.b2000 = True
                        typObject.chk2000.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2008\" & strctMySubject.sSubjectNameEN, "DataDir01", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2001, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir01", sSubDir)
                        strctMySubject.b2001 = True
                        typObject.chk2001.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2008\" & strctMySubject.sSubjectNameEN, "DataDir02", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2002, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir02", sSubDir)
                        strctMySubject.b2002 = True
                        typObject.chk2002.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2008\" & strctMySubject.sSubjectNameEN, "DataDir03", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2003, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir03", sSubDir)
                        strctMySubject.b2003 = True
                        typObject.chk2003.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2008\" & strctMySubject.sSubjectNameEN, "DataDir04", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2004, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir04", sSubDir)
                        strctMySubject.b2004 = True
                        typObject.chk2004.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2008\" & strctMySubject.sSubjectNameEN, "DataDir05", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2005, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir05", sSubDir)
                        strctMySubject.b2005 = True
                        typObject.chk2005.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2008\" & strctMySubject.sSubjectNameEN, "DataDir06", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2006, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir06", sSubDir)
                        strctMySubject.b2006 = True
                        typObject.chk2006.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2008\" & strctMySubject.sSubjectNameEN, "DataDir07", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2007, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir07", sSubDir)
                        strctMySubject.b2007 = True
                        typObject.chk2007.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2008\" & strctMySubject.sSubjectNameEN, "DataDir08", ""))
                If Not sSubDir = "" Then
                    ' Year 2008 can be set from four editions: XAM2008, XAM2009, XAM2010 and
                    ' XAM2011.
                    If IsExistDataDir(2008, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir08", sSubDir)
                        strctMySubject.b2008 = True
                        typObject.chk2008.Checked = True
                    End If
                End If

                ' XAM2009 reads DataDir00 through DataDir09 and is the first edition to carry year
                ' 2009.
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2009\" & strctMySubject.sSubjectNameEN, "DataDir00", ""))
                ' XAM2009 gets ten reads, DataDir00 through DataDir09.
                If Not sSubDir = "" Then
                    If IsExistDataDir(2000, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir00", sSubDir)
                        strctMySubject.b2000 = True
                        typObject.chk2000.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2009\" & strctMySubject.sSubjectNameEN, "DataDir01", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2001, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir01", sSubDir)
                        strctMySubject.b2001 = True
                        typObject.chk2001.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2009\" & strctMySubject.sSubjectNameEN, "DataDir02", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2002, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir02", sSubDir)
                        strctMySubject.b2002 = True
                        typObject.chk2002.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2009\" & strctMySubject.sSubjectNameEN, "DataDir03", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2003, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir03", sSubDir)
                        strctMySubject.b2003 = True
                        typObject.chk2003.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2009\" & strctMySubject.sSubjectNameEN, "DataDir04", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2004, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir04", sSubDir)
                        strctMySubject.b2004 = True
                        typObject.chk2004.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2009\" & strctMySubject.sSubjectNameEN, "DataDir05", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2005, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir05", sSubDir)
                        strctMySubject.b2005 = True
                        typObject.chk2005.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2009\" & strctMySubject.sSubjectNameEN, "DataDir06", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2006, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir06", sSubDir)
                        strctMySubject.b2006 = True
                        typObject.chk2006.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2009\" & strctMySubject.sSubjectNameEN, "DataDir07", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2007, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir07", sSubDir)
                        strctMySubject.b2007 = True
                        typObject.chk2007.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2009\" & strctMySubject.sSubjectNameEN, "DataDir08", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2008, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir08", sSubDir)
                        strctMySubject.b2008 = True
                        typObject.chk2008.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2009\" & strctMySubject.sSubjectNameEN, "DataDir09", ""))
                If Not sSubDir = "" Then
                    ' Year 2009 can be set only by XAM2009, XAM2010 or XAM2011, so this is the
                    ' first of three chances.
                    If IsExistDataDir(2009, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir09", sSubDir)
                        strctMySubject.b2009 = True
                        typObject.chk2009.Checked = True
                    End If
                End If

                ' XAM2010 reads DataDir00 through DataDir10. DataDir10 is the first two-digit name
                ' above 09, and it goes with year 2010.
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2010\" & strctMySubject.sSubjectNameEN, "DataDir00", ""))
                ' CStr turns whatever GetValue returns into text before the test. A numeric value
                ' yields its digits, which are non-empty and go on to IsExistDataDir. A
                ' multi-string value is an array that CStr cannot convert, so it throws and ends
                ' the scan in the Catch.
                If Not sSubDir = "" Then
                    If IsExistDataDir(2000, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir00", sSubDir)
                        strctMySubject.b2000 = True
                        typObject.chk2000.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2010\" & strctMySubject.sSubjectNameEN, "DataDir01", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2001, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir01", sSubDir)
                        strctMySubject.b2001 = True
                        typObject.chk2001.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2010\" & strctMySubject.sSubjectNameEN, "DataDir02", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2002, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir02", sSubDir)
                        strctMySubject.b2002 = True
                        typObject.chk2002.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2010\" & strctMySubject.sSubjectNameEN, "DataDir03", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2003, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir03", sSubDir)
                        strctMySubject.b2003 = True
                        typObject.chk2003.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2010\" & strctMySubject.sSubjectNameEN, "DataDir04", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2004, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir04", sSubDir)
                        strctMySubject.b2004 = True
                        typObject.chk2004.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2010\" & strctMySubject.sSubjectNameEN, "DataDir05", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2005, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir05", sSubDir)
                        strctMySubject.b2005 = True
                        typObject.chk2005.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2010\" & strctMySubject.sSubjectNameEN, "DataDir06", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2006, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir06", sSubDir)
                        strctMySubject.b2006 = True
                        typObject.chk2006.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2010\" & strctMySubject.sSubjectNameEN, "DataDir07", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2007, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir07", sSubDir)
                        strctMySubject.b2007 = True
                        typObject.chk2007.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2010\" & strctMySubject.sSubjectNameEN, "DataDir08", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2008, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir08", sSubDir)
                        strctMySubject.b2008 = True
                        typObject.chk2008.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2010\" & strctMySubject.sSubjectNameEN, "DataDir09", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2009, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir09", sSubDir)
                        strctMySubject.b2009 = True
                        typObject.chk2009.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2010\" & strctMySubject.sSubjectNameEN, "DataDir10", ""))
                If Not sSubDir = "" Then
                    ' Only XAM2010 and XAM2011 carry year 2010. Its flag therefore needs one of
                    ' those two editions to hold an accepted DataDir10 path.
                    If IsExistDataDir(2010, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir10", sSubDir)
                        strctMySubject.b2010 = True
                        typObject.chk2010.Checked = True
                    End If
                End If

                ' XAM2011 is the newest edition read. Its DataDir00 through DataDir11 paths are
                ' the last ones passed for each year, so they come after any older edition's value
                ' for the same name.
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2011\" & strctMySubject.sSubjectNameEN, "DataDir00", ""))
                ' XAM2011 gets twelve reads, the most of any edition.
                If Not sSubDir = "" Then
                    If IsExistDataDir(2000, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir00", sSubDir)
                        strctMySubject.b2000 = True
                        typObject.chk2000.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2011\" & strctMySubject.sSubjectNameEN, "DataDir01", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2001, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir01", sSubDir)
                        strctMySubject.b2001 = True
                        typObject.chk2001.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2011\" & strctMySubject.sSubjectNameEN, "DataDir02", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2002, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir02", sSubDir)
                        strctMySubject.b2002 = True
                        typObject.chk2002.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2011\" & strctMySubject.sSubjectNameEN, "DataDir03", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2003, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir03", sSubDir)
                        strctMySubject.b2003 = True
                        typObject.chk2003.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2011\" & strctMySubject.sSubjectNameEN, "DataDir04", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2004, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir04", sSubDir)
                        strctMySubject.b2004 = True
                        typObject.chk2004.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2011\" & strctMySubject.sSubjectNameEN, "DataDir05", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2005, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir05", sSubDir)
                        strctMySubject.b2005 = True
                        typObject.chk2005.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2011\" & strctMySubject.sSubjectNameEN, "DataDir06", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2006, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir06", sSubDir)
                        strctMySubject.b2006 = True
                        typObject.chk2006.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2011\" & strctMySubject.sSubjectNameEN, "DataDir07", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2007, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir07", sSubDir)
                        strctMySubject.b2007 = True
                        typObject.chk2007.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2011\" & strctMySubject.sSubjectNameEN, "DataDir08", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2008, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir08", sSubDir)
                        strctMySubject.b2008 = True
                        typObject.chk2008.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2011\" & strctMySubject.sSubjectNameEN, "DataDir09", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2009, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir09", sSubDir)
                        strctMySubject.b2009 = True
                        typObject.chk2009.Checked = True
                    End If
                End If
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2011\" & strctMySubject.sSubjectNameEN, "DataDir10", ""))
                If Not sSubDir = "" Then
                    If IsExistDataDir(2010, sSubDir) Then
                        Call SetRegValueUAC(False, True, "", "DataDir10", sSubDir)
                        strctMySubject.b2010 = True
                        typObject.chk2010.Checked = True
                    End If
                End If
                ' DataDir11 exists only under XAM2011, so year 2011 can be marked only when that
                ' edition is installed and its path is accepted.
                sSubDir = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2011\" & strctMySubject.sSubjectNameEN, "DataDir11", ""))
                ' Year 2011 has only this one chance. A DataDir11 that is empty or rejected here
                ' leaves b2011 and chk2011 as they were, because no other edition is read for this
                ' name.
                If Not sSubDir = "" Then
                    If IsExistDataDir(2011, sSubDir) Then
                        ' This is the last call that passes a value name and a path. The
                        ' SetRegValueUAC calls after the scan pass empty name and value.
                        Call SetRegValueUAC(False, True, "", "DataDir11", sSubDir)
                        strctMySubject.b2011 = True
                        ' This is the last checkbox change in the function. The save that follows
                        ' does not change any box or flag, whatever it returns.
                        typObject.chk2011.Checked = True
                    End If
                End If

                ' This call runs only after every edition has been scanned. Its result is the only
                ' one checked in this function. A False result shows a message but does not change
                ' the return value (still True). It also leaves the b20NN flags and checkboxes
                ' that were already set to True as they are.
                If Not SetRegValueUAC(False, True, "", "", "") Then
                    ' MsgBox is modal, so the closing SetRegValueUAC(True, True, "", "", "") call
                    ' waits until the user dismisses this message. The message says the settings
                    ' could not be saved, and it is shown with the exclamation icon under the
                    ' MSGTTL_ERR title.
                    Call MsgBox("設定内容を保存できませんでした", MsgBoxStyle.Exclamation, MSGTTL_ERR)
                End If
                ' This repeats the call made before the copies started. It runs whether or not the
                ' save at 663 reported success.
                Call SetRegValueUAC(True, True, "", "", "")
            End If

        Catch ex As Exception
            ' The message names this function, and in a Catch block Err.Number and Err.Description
            ' reflect the caught exception, so the user can tell which step failed.
            MsgBox("(GetOldXamDataDir)エラー：" & Err.Number & vbCrLf & Err.Description)
            ' This is the only path that returns False. An exception part-way through the scan
            ' skips the calls at 663 and 666, and any values passed, flags set and checkboxes
            ' ticked before the failure stay as they are.
            GetOldXamDataDir = False

        End Try

    End Function

End Module
