' Handles the Edit and Tools menu commands of the main form: showing the selected record of the
' active result grid in several forms, exporting the result grid and search history to CSV,
' importing history, and handing off to external programs for data install, database rebuild and
' web update. The display handlers pick a grid from pv_iActiveGrid (0 for dgResult, 1 for dgWel)
' and act only when that grid has records. The handlers that start external programs share one
' order: confirm with the user, start the program, and close the form only after the start
' succeeded, so a missing executable leaves this program running with a warning. AutoWebUpdate
' runs the same update launch without confirmation, in silent mode, after the same registration
' dialogs, and reports whether it closed the form.
Imports System
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports DataGridExLib
Imports System.Data
Imports System.Data.OleDb
Imports SearchTreeLib
Imports RichTextBoxExLib

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "宣言"

#End Region

#Region "メニュー押下時イベント"

    ''' <summary>
    ''' Shows the current record of the active grid as PDF. A pv_iActiveGrid other than 0 or 1, or a
    ''' grid whose GetRecordsCount is 0, makes the click do nothing.
    ''' </summary>
    Private Sub MenuEEditPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEEditPDF.Click, btnDispPDF.Click
        'PDFデータ編集
        Dim iCount As Integer

        Select Case Me.pv_iActiveGrid
            Case 0
                iCount = GetRecordsCount(Me.dgResult)
                If iCount > 0 Then DispFile("PDF", Me.dgResult, False)
            Case 1
                iCount = GetRecordsCount(Me.dgWel)
                If iCount > 0 Then DispFile("PDF", Me.dgWel, False)
        End Select
    End Sub

    ''' <summary>
    ''' Same grid selection and empty-grid guard as the PDF handler, but opens the record as text
    ''' through DispTxtFile.
    ''' </summary>
    Private Sub MenuEEditText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEEditText.Click, btnDispText.Click
        'テキスト編集
        Dim iCount As Integer

        Select Case Me.pv_iActiveGrid
            Case 0
                iCount = GetRecordsCount(Me.dgResult)
                If iCount > 0 Then DispTxtFile(Me.dgResult, False)
            Case 1
                iCount = GetRecordsCount(Me.dgWel)
                If iCount > 0 Then DispTxtFile(Me.dgWel, False)
        End Select
    End Sub

    ''' <summary>
    ''' Passes True as DispWpFile's first argument, where the single-question handler below passes
    ''' False; the last argument is False, so no answer jump is requested.
    ''' </summary>
    Private Sub MenuEEditDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEEditDoc.Click, btnDispWpAppAll.Click
        'Wordデータ編集
        Dim iCount As Integer

        Select Case Me.pv_iActiveGrid
            Case 0
                iCount = GetRecordsCount(Me.dgResult)
                If iCount > 0 Then DispWpFile(True, Me.dgResult, False, False)
            Case 1
                iCount = GetRecordsCount(Me.dgWel)
                If iCount > 0 Then DispWpFile(True, Me.dgWel, False, False)
        End Select
    End Sub

    ''' <summary>
    ''' Serves two buttons: bJumpAns is True only when the click came from btnDispWpAppAns, and that
    ''' flag, passed as DispWpFile's last argument, is the only difference between them.
    ''' </summary>
    Private Sub btnDispWpApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispWpApp.Click, btnDispWpAppAns.Click
        'ワープロ表示（単問・解答）
        Dim bJumpAns As Boolean = (sender Is btnDispWpAppAns)

        Select Case Me.pv_iActiveGrid
            Case 0
                If GetRecordsCount(Me.dgResult) > 0 Then DispWpFile(False, Me.dgResult, False, bJumpAns)
            Case 1
                If GetRecordsCount(Me.dgWel) > 0 Then DispWpFile(False, Me.dgWel, False, bJumpAns)
        End Select
    End Sub

    ''' <summary>
    ''' Shows file information for the active grid's record, with the same empty-grid guard as the
    ''' handlers above.
    ''' </summary>
    Private Sub btnDispInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispInfo.Click
        'ファイル情報表示
        Select Case Me.pv_iActiveGrid
            Case 0
                If GetRecordsCount(Me.dgResult) > 0 Then DispFileInfo(Me.dgResult, False)
            Case 1
                If GetRecordsCount(Me.dgWel) > 0 Then DispFileInfo(Me.dgWel, False)
        End Select
    End Sub

    Private Sub MenuTMakeTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTMakeTest.Click
        OpenMakeTest()
    End Sub

    Private Sub MenuTAddTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTAddTest.Click
        PutTray_All()
    End Sub

    ''' <summary>
    ''' Asks for confirmation because the install runs with this program shut down. On OK it starts
    ''' the copy tool from the startup folder, passing this program's executable path after
    ''' /RESTART:, then closes the form and ends the process at once with End.
    ''' </summary>
    Private Sub MenuTInstData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTInstData.Click
        '110928 上書きされる点に加え、問題がなくなったりする可能性があるとの意見により、一度プログラムを終了して処理
        Try
            Select Case MessageBox.Show("問題のインストールを行うためには一度プログラムを終了します。", "メッセージ", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                Case DialogResult.OK
                    Try
                        Dim sStartPath As String
                        sStartPath = Application.StartupPath & "\XamCopyTool2.exe"
                        System.Diagnostics.Process.Start(sStartPath, "/RESTART:" & Application.ExecutablePath)
                        Close()
                        End
                    Catch ex As Exception
                        ' Process.Start throws when the tool cannot be started, for example when
                        ' the file is missing; the form then stays open and only this warning
                        ' appears.
                        MessageBox.Show("コピーツールが見つかりません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Try
                    End Try
                Case DialogResult.Cancel
                    Exit Sub
            End Select
        Catch ex As Exception
            ' Inside a Catch block Err is filled from the caught exception, so the number and
            ' description shown describe that exception.
            MessageBox.Show("(MenuTInstData_Click)エラー番号：" & Err.Number & ControlChars.NewLine & Err.Description, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Exports the result grid to a CSV file the user chooses. iLen caps the export at 1000 rows: a
    ''' count of 1000 passes, 1001 is refused before the dialog opens.
    ''' </summary>
    Private Sub MenuTResultExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTResultExp.Click
        Dim sRet As String
        Dim iLen As Integer = 1000
        Dim iCount As Integer

        Try
            iCount = GetRecordsCount(Me.dgResult)
            If iLen < iCount Then
                MessageBox.Show("エクスポート処理する行が多すぎます。" & vbCrLf & "1000件以内に絞りこんでください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            With SaveFileDialog1
                .RestoreDirectory = True
                .OverwritePrompt = True
                .Filter = "CSVファイル(*.csv)|*.csv"
                .FilterIndex = 1

                ' Cancelling the dialog does nothing. A name whose extension is not .csv in any
                ' letter case, such as result.txt, is refused after the dialog instead of being
                ' corrected.
                If .ShowDialog() = DialogResult.OK Then
                    If Path.GetExtension(.FileName).ToLower = ".csv" Then
                        Me.Cursor = Cursors.WaitCursor
                        ' ExportResult reports failure by returning a non-empty message instead of
                        ' throwing, so the wait cursor is reset before the message shows.
                        sRet = ExportResult(.FileName)
                        Me.Cursor = Cursors.Default
                        If sRet <> "" Then
                            MessageBox.Show(sRet, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    Else
                        MessageBox.Show("拡張子はCSVにしてください", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
            End With
        Catch ex As Exception
            MessageBox.Show("(MenuTResultExp_Click)エラー番号：" & Err.Number & ControlChars.NewLine & Err.Description, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Writes a header line and then one line per row of the table bound to dgResult, found by
    ''' casting DataSource to DataSet and picking the table named by DataMember. Returns an empty
    ''' string on success, otherwise the error number and description joined by a colon.
    ''' </summary>
    Private Function ExportResult(ByVal sCSVFileName As String) As String
        'データベースの中身をCSV形式でエクスポートする
        Dim sRet As String = ""
        Dim iCounter As Integer
        Dim iRowCount As Integer
        Dim sLine As String
        Dim dsTable As DataSet
        Dim dtTable As DataTable
        Dim fsTextFile1 As FileStream
        Dim swCSVFile As StreamWriter

        Try
            'CSVファイル操作用のFileStreamオブジェクト作成
            fsTextFile1 = File.Create(sCSVFileName)
            ' Encoding.Default is the system's ANSI code page, so the Japanese header and values
            ' are written in that code page, not UTF-8.
            swCSVFile = New StreamWriter(fsTextFile1, Encoding.Default)
            ' The cast throws if DataSource is not a DataSet; the Catch below turns that into the
            ' returned message.
            dsTable = CType(dgResult.DataSource, DataSet)
            dtTable = dsTable.Tables(dgResult.DataMember)

            '２．テーブルの各フィールドの値を取得します。それをカンマで区切った文字列をCSVに書く。

            '最初は項目名を書く
            sLine = """編集"",""解答"",""年度"",""校種"",""県名"",""大学"",""学部学科"",""日程"",""大問"",""分類１"",""分類２"",""分類３"",""分類４"",""分類５"",""分類６"",""分類７"",""分類８"",""難易度"",""解答方式"",""メモ"",""共通問題情報"""
            ' The header holds 21 quoted names, one for each value written per row below.
            swCSVFile.WriteLine(sLine)

            iRowCount = dtTable.Rows.Count
            ' Rows go out in table order; an empty table yields a file holding only the header
            ' line.
            For iCounter = 0 To iRowCount - 1
                With dtTable.Rows(iCounter)
                    ' Column order must match the header line: table columns 1 to 20 and then 22
                    ' (CommonNo), 21 values in all. Each value is quoted but its contents are written as they
                    ' stand.
                    sLine = ControlChars.Quote & .Item(1) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(2) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(3) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(4) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(5) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(6) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(7) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(8) & ControlChars.Quote & ","
                    ' The table is in SELECT order (no check column in front), so the 大問 field
                    ' is pv_ciColumnDaimonID - 1.
                    sLine = sLine & ControlChars.Quote & .Item(pv_ciColumnDaimonID - 1) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(10) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(11) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(12) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(13) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(14) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(15) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(16) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(17) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(18) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(19) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(20) & ControlChars.Quote & ","
                    sLine = sLine & ControlChars.Quote & .Item(22) & ControlChars.Quote
                End With
                swCSVFile.WriteLine(sLine)
            Next

            swCSVFile.Flush()
            swCSVFile.Close()
            fsTextFile1.Close()

        Catch ex As Exception
            sRet = CStr(Err.Number) & ":" & Err.Description
        End Try

        Return sRet
    End Function

    ''' <summary>
    ''' Same dialog setup as the result export, with writing delegated to Export_His_CSV, which also
    ''' returns an empty string on success. There is no row limit here, and Exit Try ends the
    ''' handler after each warning.
    ''' </summary>
    Private Sub MenuTHistoryExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTHistoryExp.Click
        Dim sRet As String

        Try
            With SaveFileDialog1
                .RestoreDirectory = True
                .OverwritePrompt = True
                .Filter = "CSVファイル(*.csv)|*.csv"
                .FilterIndex = 1

                If .ShowDialog() = DialogResult.OK Then
                    If Path.GetExtension(.FileName).ToLower = ".csv" Then
                        Me.Cursor = Cursors.WaitCursor
                        sRet = Export_His_CSV(.FileName)
                        Me.Cursor = Cursors.Default
                        If sRet <> "" Then
                            MessageBox.Show(sRet, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Try
                        End If
                    Else
                        MessageBox.Show("拡張子はCSVにしてください", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Try
                    End If
                End If
            End With
        Catch ex As Exception
            MessageBox.Show("(MenuTHistoryExp_Click)エラー番号：" & Err.Number & ControlChars.NewLine & Err.Description, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Imports search history from a CSV file the user picks and then refreshes the history tree.
    ''' </summary>
    Private Sub MenuTHistoryInp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTHistoryInp.Click
        Dim sRet As String

        Try
            With OpenFileDialog1
                .CheckFileExists = True
                .RestoreDirectory = True
                'チェックボックス"読み取り専用ファイルを開く"の初期状態
                .ReadOnlyChecked = True
                'チェックボックス"読み取り専用ファイルを開く"をデフォルトで表示する
                .ShowReadOnly = True

                .Filter = "CSVファイル(*.CSV)|*.CSV"
                .FilterIndex = 2

                If .ShowDialog() = DialogResult.OK Then
                    ' The extension is lower-cased before the comparison, so FILE.CSV and file.csv
                    ' are both accepted.
                    If Path.GetExtension(.FileName).ToLower = ".csv" Then
                        Me.Cursor = Cursors.WaitCursor
                        sRet = Inport_His_CSV(.FileName)
                        Me.Cursor = Cursors.Default
                        If sRet <> "" Then
                            MessageBox.Show(sRet, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            ' The tree is refreshed after a failed import as well, before leaving.
                            Call SetHistoryTree()
                            Exit Try
                        End If
                    Else
                        MessageBox.Show("CSVファイルを指定してください", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Try
                    End If
                End If
            End With
            ' Reached after a successful import and also when the dialog is cancelled; only the
            ' wrong-extension case and exceptions skip this refresh.
            Call SetHistoryTree()
        Catch ex As Exception
            MessageBox.Show("(MenuTHistoryInp_Click)エラー番号：" & Err.Number & ControlChars.NewLine & Err.Description, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Starts the database rebuild program from the startup folder with a fixed argument string and
    ''' closes the form once it has started.
    ''' </summary>
    Private Sub MenuTRebuildDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTRebuildDB.Click
        'リビルド
        '110928 上書きされる点に加え、問題がなくなったりする可能性があるとの意見により、一度プログラムを終了して処理

        Try
            ' Registration info is written with an empty argument before the confirmation, so this
            ' happens even when the user then cancels.
            If IsUserRegistDone() = False Then
                Call WriteRegistInfo("")
            End If
            Select Case MessageBox.Show("データベース再構築を行うため、Xam2012を終了します。", "メッセージ", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                Case DialogResult.OK
                    Try
                        Dim sStartPath As String
                        sStartPath = Application.StartupPath + "\RebuildDB2" & ".exe"
                        System.Diagnostics.Process.Start(sStartPath, "Ns5IkUasd42tReP")
                        Close()
                    Catch ex As Exception
                        MessageBox.Show("データベース再構築プログラムが見つかりません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Try
                    End Try
                Case DialogResult.Cancel
                    Exit Sub
            End Select
        Catch ex As Exception
            MessageBox.Show("(MenuTRebuildDB_Click)エラー番号：" & Err.Number & ControlChars.NewLine & Err.Description, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Manual web update. For an unregistered user the update goes on only when pb_nWebUpdateInfo
    ''' is positive and the user does not ask for registration info in frmAlertWebUpdate; every
    ''' other registration path ends the handler.
    ''' </summary>
    Private Sub MenuTWebUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTWebUpdate.Click

        Dim sStartPath As String

        Try
            If IsUserRegistDone() = False Then
                Call WriteRegistInfo("")
                If 0 < pb_nWebUpdateInfo Then
                    Dim frmAlert As New frmAlertWebUpdate
                    frmAlert.ShowDialog()
                    If frmAlert.IsRegistInfo() Then
                        Dim dlg As New frmToDoRegist
                        dlg.ShowDialog()
                        If dlg.IsRegistNow() Then
                            ' PerformClick runs the user-key menu item's handler as if the user
                            ' had clicked it.
                            MenuHUserKey.PerformClick()
                        End If
                        Exit Try
                    End If
                Else
                    ' frmAlertWebUpdate2 is opened with SetManualOpen(True) here, while
                    ' AutoWebUpdate opens it without that call. Whatever the user chooses, the
                    ' handler stops at the Exit Try below.
                    Dim frm As New frmAlertWebUpdate2
                    frm.SetManualOpen(True)
                    frm.ShowDialog()
                    If frm.IsRegistInfo() Then
                        Dim dlg As New frmToDoRegist
                        dlg.ShowDialog()
                        If dlg.IsRegistNow() Then
                            MenuHUserKey.PerformClick()
                        End If
                    ElseIf frm.IsRegistNow() Then
                        MenuHUserKey.PerformClick()
                    End If
                    Exit Try
                End If
            End If

            ' A False result from SetYear_Of_Enabled refuses the update with a warning that the
            ' question data is not on the hard disk.
            If SetYear_Of_Enabled() = False Then
                MessageBox.Show("問題データがハードディスクにコピーされていませんので、アップデートできません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Try
            End If

            Select Case MessageBox.Show("Webアップデートを行うため、Xam2012を終了します。", "メッセージ", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                Case DialogResult.OK
                    Try
                        ' The updater is taken from the install directory, not the startup folder,
                        ' and receives the update file name in square brackets.
                        sStartPath = strctMySubject.sInitInstallDir & GetSeparator(strctMySubject.sInitInstallDir) & "WebUpdateP.exe"
                        System.Diagnostics.Process.Start(sStartPath, "[" & strctMySubject.sUpdateFile & "]")
                        ' The update time is recorded only after Process.Start succeeded, so a
                        ' failed launch records nothing.
                        RecordWebUpdateTime()
                        Close()
                    Catch ex As Exception
                        MessageBox.Show("Webアップデートプログラムが見つかりません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Try
                    End Try
                Case DialogResult.Cancel
                    Exit Sub
            End Select
        Catch ex As Exception
            MessageBox.Show("(MenuTWebUpdate_Click)エラー番号：" & Err.Number & ControlChars.NewLine & Err.Description, "エラー")
        End Try
    End Sub

#End Region

#Region "その他処理"

    ''' <summary>
    ''' Automatic update check. Returns True only when the updater was started and Close was called;
    ''' every other path, errors included, returns False. It acts only when IsWebUpdateExecute
    ''' accepts the stored update mode.
    ''' </summary>
    Private Function AutoWebUpdate() As Boolean
        AutoWebUpdate = False

        Dim sStartPath As String

        Try
            If IsWebUpdateExecute(strctMySubject.iUpdateMode) Then
                If IsUserRegistDone() = False Then
                    ' The startup form, if Load has not closed it already, is closed before any
                    ' dialog shows.
                    If Me.pv_frmStartUp IsNot Nothing Then Me.pv_frmStartUp.Close()
                    Me.pv_frmStartUp = Nothing
                    ' The same dialog sequence as the manual handler, chosen by whether
                    ' pb_nWebUpdateInfo is positive.
                    If 0 < pb_nWebUpdateInfo Then
                        Dim frmAlert As New frmAlertWebUpdate
                        frmAlert.ShowDialog()
                        If frmAlert.IsRegistInfo() Then
                            Dim dlg As New frmToDoRegist
                            dlg.ShowDialog()
                            If dlg.IsRegistNow() Then
                                MenuHUserKey.PerformClick()
                            End If
                            Exit Try
                        End If
                        ' After declining the registration info, the update needs a positive
                        ' pb_nWebUpdateInfo and copied data. Missing data is warned about here,
                        ' while the shared check further down exits without a message.
                        If 0 < pb_nWebUpdateInfo Then
                            If SetYear_Of_Enabled() = False Then
                                MessageBox.Show("問題データがハードディスクにコピーされていませんので、アップデートできません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Try
                            End If
                        Else
                            Exit Try
                        End If
                    Else
                        Dim frm As New frmAlertWebUpdate2
                        frm.ShowDialog()
                        ' Choosing not to be asked again sets the update mode to 3, both in memory
                        ' and in the registry value WebUpdateMode; that mode is what
                        ' IsWebUpdateExecute receives on later checks.
                        If frm.IsDontCare() Then
                            strctMySubject.iUpdateMode = 3
                            SetRegValue("WebUpdateMode", "3")
                        End If
                        If frm.IsRegistInfo() Then
                            Dim dlg As New frmToDoRegist
                            dlg.ShowDialog()
                            If dlg.IsRegistNow() Then
                                MenuHUserKey.PerformClick()
                            End If
                        ElseIf frm.IsRegistNow() Then
                            MenuHUserKey.PerformClick()
                        End If
                        Exit Try
                    End If
                End If

                ' For a registered user a False result ends the check with no warning, unlike the
                ' manual handler.
                If SetYear_Of_Enabled() = False Then
                    Exit Try
                End If
                Try
                    sStartPath = strctMySubject.sInitInstallDir & GetSeparator(strctMySubject.sInitInstallDir) & "WebUpdateP.exe"
                    ' There is no confirmation here, and the argument carries a silent prefix
                    ' before the bracketed update file name.
                    System.Diagnostics.Process.Start(sStartPath, "silent[" & strctMySubject.sUpdateFile & "]")
                    RecordWebUpdateTime()
                    Close()
                    ' Set after Close, so the caller sees True only once the updater started and
                    ' the form was asked to close.
                    AutoWebUpdate = True
                Catch ex As Exception
                    MessageBox.Show("Webアップデートプログラムが見つかりません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show("(AutoWebUpdate)エラー番号：" & Err.Number & ControlChars.NewLine & Err.Description, "エラー")
        End Try
    End Function
#End Region

End Class
