' Lets a user edit per-year data folders (2000 to 2012), search years, output and update options
' and an HTTP proxy, then saves them through the registry helpers. Load fills the controls through
' DspReg, which hands SetOption references to the controls that setObject gathers. OK validates
' the input, offers to align year checkboxes with changed folders, then calls PutReg and
' Set_SubjectCode. The dialog closes only when the shared flag bFinished has been set by OK or
' Cancel, because the Closing handler cancels every other close. User level decides which controls
' are enabled and which checks run.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Net
Partial Public Class frmOption
    Inherits System.Windows.Forms.Form

    Private Sub frmOption_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Any close that OK or Cancel did not first allow is cancelled, including the title-bar
        ' close box, so the dialog stays open until one of those buttons sets bFinished.
        If bFinished = True Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and the first failure shows a message, switches to the relevant
    ''' tab and returns without saving. Only "admin" users get the folder and proxy checks; every
    ''' user gets the year, update-file and sync checks before PutReg runs.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim strDir As String
        Dim stUriProxy As Uri
        Dim exceptionObject As Exception


        ' The comparison is case-insensitive, so "Admin" also passes; any other level skips both
        ' folder and proxy validation.
        If strctMySubject.sUserLevel.ToLower = "admin" Then

            'データフォルダ2012
            strDir = Trim(txtDir2012.Text)
            ' The trimmed path is written back to the box, so the save and the sync comparison
            ' further down both see the path without surrounding spaces.
            txtDir2012.Text = strDir
            ' An empty folder is allowed and simply not checked; only a non-empty path must pass
            ' IsExistDataDir for its year.
            If strDir <> "" Then
                If IsExistDataDir(2012, strDir) = False Then
                    ' Tab 0 holds the folder boxes, so the user lands on the field that failed.
                    TabControl1.SelectedIndex = 0
                    MsgBox("設定したデータフォルダは存在しません。", MsgBoxStyle.Exclamation, "エラー")
                    txtDir2012.Focus()
                    Exit Sub
                End If
            End If

            'データフォルダ2011
            strDir = Trim(txtDir2011.Text)
            txtDir2011.Text = strDir
            If strDir <> "" Then
                If IsExistDataDir(2011, strDir) = False Then
                    TabControl1.SelectedIndex = 0
                    MsgBox("設定したデータフォルダは存在しません。", MsgBoxStyle.Exclamation, "エラー")
                    txtDir2011.Focus()
                    Exit Sub
                End If
            Else
                ' Clearing the 2011 folder also clears its update checkbox. The same happens for
                ' 2010 down to 2004; 2012 and 2003 to 2000 have no update checkbox here.
                chkUpdate2011.Checked = False
            End If

            'データフォルダ2010
            strDir = Trim(txtDir2010.Text)
            txtDir2010.Text = strDir
            If strDir <> "" Then
                If IsExistDataDir(2010, strDir) = False Then
                    TabControl1.SelectedIndex = 0
                    MsgBox("設定したデータフォルダは存在しません。", MsgBoxStyle.Exclamation, "エラー")
                    txtDir2010.Focus()
                    Exit Sub
                End If
            Else
                chkUpdate2010.Checked = False
            End If

            'データフォルダ2009
            strDir = Trim(txtDir2009.Text)
            txtDir2009.Text = strDir
            If strDir <> "" Then
                If IsExistDataDir(2009, strDir) = False Then
                    TabControl1.SelectedIndex = 0
                    MsgBox("設定したデータフォルダは存在しません。", MsgBoxStyle.Exclamation, "エラー")
                    txtDir2009.Focus()
                    Exit Sub
                End If
            Else
                chkUpdate2009.Checked = False
            End If

            'データフォルダ2008
            strDir = Trim(txtDir2008.Text)
            txtDir2008.Text = strDir
            If strDir <> "" Then
                If IsExistDataDir(2008, strDir) = False Then
                    TabControl1.SelectedIndex = 0
                    MsgBox("設定したデータフォルダは存在しません。", MsgBoxStyle.Exclamation, "エラー")
                    txtDir2008.Focus()
                    Exit Sub
                End If
            Else
                chkUpdate2008.Checked = False
            End If

            'データフォルダ2007
            strDir = Trim(txtDir2007.Text)
            txtDir2007.Text = strDir
            If strDir <> "" Then
                If IsExistDataDir(2007, strDir) = False Then
                    TabControl1.SelectedIndex = 0
                    MsgBox("設定したデータフォルダは存在しません。", MsgBoxStyle.Exclamation, "エラー")
                    txtDir2007.Focus()
                    Exit Sub
                End If
            Else
                chkUpdate2007.Checked = False
            End If

            'データフォルダ2006
            strDir = Trim(txtDir2006.Text)
            txtDir2006.Text = strDir
            If strDir <> "" Then
                If IsExistDataDir(2006, strDir) = False Then
                    TabControl1.SelectedIndex = 0
                    MsgBox("設定したデータフォルダは存在しません。", MsgBoxStyle.Exclamation, "エラー")
                    txtDir2006.Focus()
                    Exit Sub
                End If
            Else
                chkUpdate2006.Checked = False
            End If

            'データフォルダ2005
            strDir = Trim(txtDir2005.Text)
            txtDir2005.Text = strDir
            If strDir <> "" Then
                If IsExistDataDir(2005, strDir) = False Then
                    TabControl1.SelectedIndex = 0
                    MsgBox("設定したデータフォルダは存在しません。", MsgBoxStyle.Exclamation, "エラー")
                    txtDir2005.Focus()
                    Exit Sub
                End If
            Else
                chkUpdate2005.Checked = False
            End If

            'データフォルダ2004
            strDir = Trim(txtDir2004.Text)
            txtDir2004.Text = strDir
            If strDir <> "" Then
                If IsExistDataDir(2004, strDir) = False Then
                    TabControl1.SelectedIndex = 0
                    MsgBox("設定したデータフォルダは存在しません。", MsgBoxStyle.Exclamation, "エラー")
                    txtDir2004.Focus()
                    Exit Sub
                End If
            Else
                chkUpdate2004.Checked = False
            End If

            'データフォルダ2003
            strDir = Trim(txtDir2003.Text)
            txtDir2003.Text = strDir
            If strDir <> "" Then
                If IsExistDataDir(2003, strDir) = False Then
                    TabControl1.SelectedIndex = 0
                    MsgBox("設定したデータフォルダは存在しません。", MsgBoxStyle.Exclamation, "エラー")
                    txtDir2003.Focus()
                    ' For 2003 through 2000 only the existence check applies, since setObject
                    ' passes no update checkbox for these years.
                    Exit Sub
                End If
            End If

            'データフォルダ2002
            strDir = Trim(txtDir2002.Text)
            txtDir2002.Text = strDir
            If strDir <> "" Then
                If IsExistDataDir(2002, strDir) = False Then
                    TabControl1.SelectedIndex = 0
                    MsgBox("設定したデータフォルダは存在しません。", MsgBoxStyle.Exclamation, "エラー")
                    txtDir2002.Focus()
                    Exit Sub
                End If
            End If

            'データフォルダ2001
            strDir = Trim(txtDir2001.Text)
            txtDir2001.Text = strDir
            If strDir <> "" Then
                If IsExistDataDir(2001, strDir) = False Then
                    TabControl1.SelectedIndex = 0
                    MsgBox("設定したデータフォルダは存在しません。", MsgBoxStyle.Exclamation, "エラー")
                    txtDir2001.Focus()
                    Exit Sub
                End If
            End If

            'データフォルダ2000
            strDir = Trim(txtDir2000.Text)
            txtDir2000.Text = strDir
            If strDir <> "" Then
                If IsExistDataDir(2000, strDir) = False Then
                    TabControl1.SelectedIndex = 0
                    MsgBox("設定したデータフォルダは存在しません。", MsgBoxStyle.Exclamation, "エラー")
                    txtDir2000.Focus()
                    Exit Sub
                End If
            End If

            ' The proxy is checked only when its checkbox is ticked, and only inside the admin
            ' branch.
            If chkUseProxy.Checked = True Then
                If Trim(txtProxyURL.Text) <> "" Then
                    Try
                        stUriProxy = New Uri("http://" & Trim(txtProxyURL.Text) & ":" & nudProxyPort.Value.ToString)

                        ' Assigning GlobalProxySelection.Select sets the default proxy for the
                        ' whole process at once. This happens before the later year and file
                        ' checks and before PutReg, so it stays in effect even if a later check
                        ' returns early.
                        System.Net.GlobalProxySelection.Select = New WebProxy(stUriProxy)
                    Catch exceptionObject
                        ' A malformed host reaches this message through the exception; an empty
                        ' host reaches the identical message in the Else branch.
                        MsgBox("プロキシサーバーが正しく指定されていません。", MsgBoxStyle.Exclamation, "エラー")
                        txtProxyURL.Focus()
                        Exit Sub
                    End Try
                Else
                    MsgBox("プロキシサーバーが正しく指定されていません。", MsgBoxStyle.Exclamation, "エラー")
                    txtProxyURL.Focus()
                    Exit Sub
                End If
            End If

        End If

        ' At least one of the thirteen search years must be ticked. Tab 3 holds these checkboxes.
        If chk2012.Checked = False And chk2011.Checked = False And chk2010.Checked = False And chk2009.Checked = False And chk2008.Checked = False And chk2007.Checked = False And chk2006.Checked = False And chk2005.Checked = False And chk2004.Checked = False And chk2003.Checked = False And chk2002.Checked = False And chk2001.Checked = False And chk2000.Checked = False Then
            TabControl1.SelectedIndex = 3
            MsgBox("検索対象とする年度が選択されていません。" & vbCrLf & "いずれかの年度にチェックを入れてください。", MsgBoxStyle.Exclamation, "エラー")
            Exit Sub
        End If

        ' Only the combination "all targets" plus "selected files" needs a file type; every other
        ' combination of these radio buttons skips this check.
        If rdoTargetAll.Checked = True And rdoUpdateFileParts.Checked = True Then
            If chkUpdateFileWord.Checked = False And chkUpdateFileIchitaro.Checked = False And chkUpdateFilePDF.Checked = False And chkUpdateFileTXT.Checked = False And chkUpdateFileTXT0.Checked = False Then
                ' Tab 4 holds the update-file checkboxes.
                TabControl1.SelectedIndex = 4
                MsgBox("Webアップデート対象とするファイルが選択されていません。" & vbCrLf & "いずれかのファイルにチェックを入れてください。", MsgBoxStyle.Exclamation, "エラー")
                Exit Sub
            End If
        End If

        'データフォルダと検索対象年度の設定不整合
        If (Trim(txtDir2012.Text) <> strctMySubject.sDataDir(12) And chk2012.Checked = False) Or (Trim(txtDir2011.Text) <> strctMySubject.sDataDir(11) And chk2011.Checked = False) Or (Trim(txtDir2010.Text) <> strctMySubject.sDataDir(10) And chk2010.Checked = False) Or (Trim(txtDir2009.Text) <> strctMySubject.sDataDir(9) And chk2009.Checked = False) Or (Trim(txtDir2008.Text) <> strctMySubject.sDataDir(8) And chk2008.Checked = False) Or (Trim(txtDir2007.Text) <> strctMySubject.sDataDir(7) And chk2007.Checked = False) Or (Trim(txtDir2006.Text) <> strctMySubject.sDataDir(6) And chk2006.Checked = False) Or (Trim(txtDir2005.Text) <> strctMySubject.sDataDir(5) And chk2005.Checked = False) Or (Trim(txtDir2004.Text) <> strctMySubject.sDataDir(4) And chk2004.Checked = False) Or (Trim(txtDir2003.Text) <> strctMySubject.sDataDir(3) And chk2003.Checked = False) Or (Trim(txtDir2002.Text) <> strctMySubject.sDataDir(2) And chk2002.Checked = False) Or (Trim(txtDir2001.Text) <> strctMySubject.sDataDir(1) And chk2001.Checked = False) Or (Trim(txtDir2000.Text) <> strctMySubject.sDataDir(0) And chk2000.Checked = False) Then
            TabControl1.SelectedIndex = 3
            ' Declining changes no checkbox, and saving still goes ahead afterwards.
            If MsgBoxResult.Yes = MsgBox("データフォルダと検索対象年度の設定の同期をとりますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "確認") Then
                ' When the user agrees, every year whose folder changed gets its checkbox set to
                ' whether the folder is non-empty, not just the years that triggered the prompt.
                ' Example: if 2009 triggered the prompt and the ticked 2010 folder was also
                ' cleared, chk2010 becomes unchecked as well.
                If Trim(txtDir2012.Text) <> strctMySubject.sDataDir(12) Then
                    chk2012.Checked = (Trim(txtDir2012.Text) <> "")
                End If
                If Trim(txtDir2011.Text) <> strctMySubject.sDataDir(11) Then
                    chk2011.Checked = (Trim(txtDir2011.Text) <> "")
                End If
                If Trim(txtDir2010.Text) <> strctMySubject.sDataDir(10) Then
                    chk2010.Checked = (Trim(txtDir2010.Text) <> "")
                End If
                If Trim(txtDir2009.Text) <> strctMySubject.sDataDir(9) Then
                    chk2009.Checked = (Trim(txtDir2009.Text) <> "")
                End If
                If Trim(txtDir2008.Text) <> strctMySubject.sDataDir(8) Then
                    chk2008.Checked = (Trim(txtDir2008.Text) <> "")
                End If
                If Trim(txtDir2007.Text) <> strctMySubject.sDataDir(7) Then
                    chk2007.Checked = (Trim(txtDir2007.Text) <> "")
                End If
                If Trim(txtDir2006.Text) <> strctMySubject.sDataDir(6) Then
                    chk2006.Checked = (Trim(txtDir2006.Text) <> "")
                End If
                If Trim(txtDir2005.Text) <> strctMySubject.sDataDir(5) Then
                    chk2005.Checked = (Trim(txtDir2005.Text) <> "")
                End If
                If Trim(txtDir2004.Text) <> strctMySubject.sDataDir(4) Then
                    chk2004.Checked = (Trim(txtDir2004.Text) <> "")
                End If
                If Trim(txtDir2003.Text) <> strctMySubject.sDataDir(3) Then
                    chk2003.Checked = (Trim(txtDir2003.Text) <> "")
                End If
                If Trim(txtDir2002.Text) <> strctMySubject.sDataDir(2) Then
                    chk2002.Checked = (Trim(txtDir2002.Text) <> "")
                End If
                If Trim(txtDir2001.Text) <> strctMySubject.sDataDir(1) Then
                    chk2001.Checked = (Trim(txtDir2001.Text) <> "")
                End If
                If Trim(txtDir2000.Text) <> strctMySubject.sDataDir(0) Then
                    chk2000.Checked = (Trim(txtDir2000.Text) <> "")
                End If
            End If
        End If

        ' The values saved are those left in the controls after the trimming and any syncing
        ' above.
        PutReg()

        'レジストリの設定を変数にセットして、科目用RTFファイルのあるフォルダを作る
        Call Set_SubjectCode()

        ' When pb_bConfigWriteSuccess is False, bFinished stays False and the dialog stays open,
        ' so the user can retry or press Cancel.
        If pb_bConfigWriteSuccess = True Then
            bFinished = True
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Cancel writes nothing to the registry, so no year change is left for frmMain to offer a
    ''' restart for. Setting bFinished lets the Closing handler allow the close.
    ''' </summary>
    Private Sub btnCan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCan.Click
        ' This flag is cleared here just as Load clears it.
        pb_bChangeConfigFlag = False
        bFinished = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' DspReg runs first so the controls hold the saved settings before any of them are disabled.
    ''' </summary>
    Private Sub frmOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call DspReg()
        ' Load resets this flag, so every opening of the dialog starts with it False.
        pb_bChangeConfigFlag = False

        ' A "normal" user cannot change data folders or proxy settings. Every other level,
        ' including levels that are not "admin", keeps these controls enabled and gets the shield
        ' icon on OK. Yet only "admin" gets their input validated in btnOK_Click.
        If strctMySubject.sUserLevel.ToLower = "normal" Then
            txtDir2012.Enabled = False
            btnDirEdit2012.Enabled = False
            txtDir2011.Enabled = False
            btnDirEdit2011.Enabled = False
            txtDir2010.Enabled = False
            btnDirEdit2010.Enabled = False
            txtDir2009.Enabled = False
            btnDirEdit2009.Enabled = False
            txtDir2008.Enabled = False
            btnDirEdit2008.Enabled = False
            txtDir2007.Enabled = False
            btnDirEdit2007.Enabled = False
            txtDir2006.Enabled = False
            btnDirEdit2006.Enabled = False
            txtDir2005.Enabled = False
            btnDirEdit2005.Enabled = False
            txtDir2004.Enabled = False
            btnDirEdit2004.Enabled = False
            txtDir2003.Enabled = False
            btnDirEdit2003.Enabled = False
            txtDir2002.Enabled = False
            btnDirEdit2002.Enabled = False
            txtDir2001.Enabled = False
            btnDirEdit2001.Enabled = False
            txtDir2000.Enabled = False
            btnDirEdit2000.Enabled = False

            gboxProxy.Enabled = False
        Else
            ' The handle is passed so the helper can decorate the OK button itself.
            SetShieldIconButton(btnOK.Handle)
        End If
    End Sub

    ''' <summary>
    ''' Reads the settings into the form. Because setObject stores references to the live controls,
    ''' SetOption acts on the controls themselves rather than on copied values.
    ''' </summary>
    Private Sub DspReg()
        '============================================================
        ' 機能      : レジストリの設定リストに反映する
        '============================================================
        Dim strctMyOption As SET_OPTION

        ' A fresh SET_OPTION per call means no control references are kept between loading and
        ' saving.
        strctMyOption = New SET_OPTION

        Call setObject(strctMyOption)
        Call SetOption(strctMyOption)

    End Sub

    ''' <summary>
    ''' Writes the current control state through WriteRegistry. It uses the same setObject mapping
    ''' as DspReg, so a control missing there is neither loaded nor saved.
    ''' </summary>
    Private Sub PutReg()
        '============================================================
        ' 機能      : レジストリへ設定を書き込む
        '============================================================
        Dim strctMyOption As SET_OPTION

        strctMyOption = New SET_OPTION

        Call setObject(strctMyOption)
        Call WriteRegistry(strctMyOption)

    End Sub

    ''' <summary>
    ''' Both DspReg and PutReg depend on this one mapping. A new option control must be added both
    ''' here and to SET_OPTION, or it is neither loaded nor saved. Update checkboxes exist only for
    ''' 2011 down to 2004.
    ''' </summary>
    Private Sub setObject(ByRef strctObject As SET_OPTION)
        '============================================================
        ' 機能      : パラメータに画面の設定を反映する
        '============================================================

        strctObject.txtDir2012 = txtDir2012
        strctObject.txtDir2011 = txtDir2011
        strctObject.txtDir2010 = txtDir2010
        strctObject.txtDir2009 = txtDir2009
        strctObject.txtDir2008 = txtDir2008
        strctObject.txtDir2007 = txtDir2007
        strctObject.txtDir2006 = txtDir2006
        strctObject.txtDir2005 = txtDir2005
        strctObject.txtDir2004 = txtDir2004
        strctObject.txtDir2003 = txtDir2003
        strctObject.txtDir2002 = txtDir2002
        strctObject.txtDir2001 = txtDir2001
        strctObject.txtDir2000 = txtDir2000
        ' There is no chkUpdate2012 entry, so any update setting for 2012 does not pass through
        ' this structure.
        strctObject.chkUpdate2011 = chkUpdate2011
        strctObject.chkUpdate2010 = chkUpdate2010
        strctObject.chkUpdate2009 = chkUpdate2009
        strctObject.chkUpdate2008 = chkUpdate2008
        strctObject.chkUpdate2007 = chkUpdate2007
        strctObject.chkUpdate2006 = chkUpdate2006
        strctObject.chkUpdate2005 = chkUpdate2005
        strctObject.chkUpdate2004 = chkUpdate2004
        strctObject.rdoWord = rdoWord
        strctObject.rdoIchitaro = rdoIchitaro
        strctObject.rdoAuto = rdoAuto
        strctObject.rdoManual = rdoManual
        strctObject.lboxSelectFormat = lboxSelectFormat
        strctObject.rdoKougo = rdoKougo
        strctObject.rdoBetubetu = rdoBetubetu
        strctObject.rdoMondaiOnly = rdoMondaiOnly
        strctObject.rdoKaitouOnly = rdoKaitouOnly
        strctObject.chkHistory = chkHistory
        strctObject.chkOPutFileNo = chkOPutFileNo
        strctObject.chkOPutNendo = chkOPutNendo
        strctObject.chkOPutNittei = chkOPutNittei
        strctObject.chkOPutMemo = chkOPutMemo
        strctObject.chkOPutJoken = chkOPutJoken
        strctObject.chkOPutBunrui = chkOPutBunrui
        strctObject.chkOPutBikou = chkOPutBikou
        ' The search-year checkboxes are copied after the update checkboxes. btnOK_Click may have
        ' changed them in its sync step before PutReg reads them here.
        strctObject.chk2012 = chk2012
        strctObject.chk2011 = chk2011
        strctObject.chk2010 = chk2010
        strctObject.chk2009 = chk2009
        strctObject.chk2008 = chk2008
        strctObject.chk2007 = chk2007
        strctObject.chk2006 = chk2006
        strctObject.chk2005 = chk2005
        strctObject.chk2004 = chk2004
        strctObject.chk2003 = chk2003
        strctObject.chk2002 = chk2002
        strctObject.chk2001 = chk2001
        strctObject.chk2000 = chk2000
        strctObject.rdoPreDspON = rdoPreDspON
        strctObject.rdoPreDspOFF = rdoPreDspOFF
        strctObject.rdoUpdateAuto = rdoUpdateAuto
        strctObject.rdoUpdateDay = rdoUpdateDay
        strctObject.rdoUpdateWeek = rdoUpdateWeek
        strctObject.rdoUpdateMonth = rdoUpdateMonth
        strctObject.rdoUpdateManual = rdoUpdateManual
        strctObject.rdoTargetAll = rdoTargetAll
        strctObject.rdoTargetNotAll = rdoTargetNotAll
        strctObject.rdoUpdateFileAll = rdoUpdateFileAll
        strctObject.rdoUpdateFileParts = rdoUpdateFileParts
        strctObject.rdoUpdateFileManual = rdoUpdateFileManual
        strctObject.chkUpdateFileWord = chkUpdateFileWord
        strctObject.chkUpdateFileIchitaro = chkUpdateFileIchitaro
        strctObject.chkUpdateFilePDF = chkUpdateFilePDF
        strctObject.chkUpdateFileTXT = chkUpdateFileTXT
        strctObject.chkUpdateFileTXT0 = chkUpdateFileTXT0
        ' The proxy flag, host and port are saved together. btnOK_Click has already applied them
        ' to the running process when they validated.
        strctObject.chkUseProxy = chkUseProxy
        strctObject.txtProxyURL = txtProxyURL
        strctObject.nudProxyPort = nudProxyPort

    End Sub

    ''' <summary>
    ''' Each year's browse button passes the current box text as the starting point together with
    ''' its year. An empty result from OpenCommonDialog leaves the box unchanged, so an existing
    ''' path is never wiped by the dialog.
    ''' </summary>
    Private Sub btnDirEdit2012_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2012.Click

        Dim strDir As String

        strDir = OpenCommonDialog(txtDir2012.Text, 2012)
        If strDir <> "" Then
            txtDir2012.Text = strDir
        End If

    End Sub


    ''' <summary>
    ''' The same pattern as 2012; the year passed, 2011, matches the box edited.
    ''' </summary>
    Private Sub btnDirEdit2011_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2011.Click

        Dim strDir As String

        strDir = OpenCommonDialog(txtDir2011.Text, 2011)
        If strDir <> "" Then
            txtDir2011.Text = strDir
        End If

    End Sub

    ''' <summary>
    ''' The same pattern for 2010; a path picked here is only checked for existence when OK is
    ''' pressed.
    ''' </summary>
    Private Sub btnDirEdit2010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2010.Click

        Dim strDir As String

        strDir = OpenCommonDialog(txtDir2010.Text, 2010)
        If strDir <> "" Then
            txtDir2010.Text = strDir
        End If

    End Sub

    ''' <summary>
    ''' The same pattern for 2009; the new path counts as changed for the sync prompt if it differs
    ''' from sDataDir(9).
    ''' </summary>
    Private Sub btnDirEdit2009_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2009.Click

        Dim strDir As String

        strDir = OpenCommonDialog(txtDir2009.Text, 2009)
        If strDir <> "" Then
            txtDir2009.Text = strDir
        End If

    End Sub

    ''' <summary>
    ''' The same pattern for 2008; a pick that differs from sDataDir(8) counts as a change in the
    ''' sync step.
    ''' </summary>
    Private Sub btnDirEdit2008_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2008.Click

        Dim strDir As String

        strDir = OpenCommonDialog(txtDir2008.Text, 2008)
        If strDir <> "" Then
            txtDir2008.Text = strDir
        End If

    End Sub

    ''' <summary>
    ''' The same pattern for 2007; whitespace around a picked path is trimmed only on OK.
    ''' </summary>
    Private Sub btnDirEdit2007_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2007.Click

        Dim strDir As String

        strDir = OpenCommonDialog(txtDir2007.Text, 2007)
        If strDir <> "" Then
            txtDir2007.Text = strDir
        End If

    End Sub

    ''' <summary>
    ''' The same pattern for 2006, tied to chk2006 through the sync step on OK.
    ''' </summary>
    Private Sub btnDirEdit2006_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2006.Click

        Dim strDir As String

        strDir = OpenCommonDialog(txtDir2006.Text, 2006)
        If strDir <> "" Then
            txtDir2006.Text = strDir
        End If

    End Sub

    ''' <summary>
    ''' The same pattern for 2005, compared on OK against sDataDir(5).
    ''' </summary>
    Private Sub btnDirEdit2005_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2005.Click

        Dim strDir As String

        strDir = OpenCommonDialog(txtDir2005.Text, 2005)
        If strDir <> "" Then
            txtDir2005.Text = strDir
        End If

    End Sub

    ''' <summary>
    ''' The same pattern for 2004, the last year with an update checkbox cleared on an empty folder.
    ''' </summary>
    Private Sub btnDirEdit2004_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2004.Click

        Dim strDir As String

        strDir = OpenCommonDialog(txtDir2004.Text, 2004)
        If strDir <> "" Then
            txtDir2004.Text = strDir
        End If

    End Sub

    ''' <summary>
    ''' The same pattern for 2003, a year with no update checkbox.
    ''' </summary>
    Private Sub btnDirEdit2003_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2003.Click

        Dim strDir As String

        strDir = OpenCommonDialog(txtDir2003.Text, 2003)
        If strDir <> "" Then
            txtDir2003.Text = strDir
        End If

    End Sub

    ''' <summary>
    ''' The same pattern for 2002, compared on OK against sDataDir(2).
    ''' </summary>
    Private Sub btnDirEdit2002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2002.Click

        Dim strDir As String

        strDir = OpenCommonDialog(txtDir2002.Text, 2002)
        If strDir <> "" Then
            txtDir2002.Text = strDir
        End If

    End Sub


    ''' <summary>
    ''' The same pattern for 2001, compared on OK against sDataDir(1).
    ''' </summary>
    Private Sub btnDirEdit2001_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2001.Click

        Dim strDir As String

        strDir = OpenCommonDialog(txtDir2001.Text, 2001)
        If strDir <> "" Then
            txtDir2001.Text = strDir
        End If

    End Sub

    ''' <summary>
    ''' The same pattern for 2000, whose stored folder is sDataDir(0), the lowest index.
    ''' </summary>
    Private Sub btnDirEdit2000_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirEdit2000.Click

        Dim strDir As String

        strDir = OpenCommonDialog(txtDir2000.Text, 2000)
        If strDir <> "" Then
            txtDir2000.Text = strDir
        End If

    End Sub
End Class
