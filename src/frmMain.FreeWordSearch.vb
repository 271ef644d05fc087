' Runs the form's free-word search and a few related handlers, backed by OLE DB queries built as
' text. The Enter key and the search button both call ZenbunKensaku. It normalizes the combo text
' and writes it back, then builds a search-tree label. It records the keyword in KeyIndex by
' insert or date update, trims KeyIndex to 20 rows, and lets JKFreeWord run the search, which
' either adds the label or rolls back the SQL history. cboFreeWord.Text is the shared state that
' InsertKeyWord, Set_KeyDate and Set_KeyIndex read, so the write-back must come before them. The
' other handlers move the current row of dgResult, restart the program after option changes, open
' a help page, and fill a history structure from two queries.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '--------------------------------------------------------------------
    '機能：試験履歴ファイルから当該問題の試験ファイルID、分類、
    '      メモ、指摘事項などの複数の情報を取得する
    '引数：IN/OUT:試験履歴ファイル特定の為の情報を格納した構造体
    '戻値：エラーメッセージ（正常時は空文字）
    '--------------------------------------------------------------------
    Private Function GetHistoryETC_Info(ByRef strctHis As HISTORYINDEX) As String
        ' Fills the caller's HISTORYINDEX in place from two queries: the main-index row for
        ' sDaimonNo, then the test-log row matching date, set name and problem number. Returns ""
        ' on success, or "number:description" if anything throws, in which case fields set before
        ' the failure keep their new values.
        Dim gsSQL As String                             'sql文
        Dim gp_dbConn As OleDb.OleDbConnection          'コネクション
        Dim gp_daAdapter As OleDb.OleDbDataAdapter
        Dim gp_dsResult As DataSet                      'データセット
        Dim gp_dtTable As DataTable
        Dim gp_dw2 As DataRow
        Dim Cursor_Save As System.Windows.Forms.Cursor
        Dim lRecsCnt As Integer
        Dim i As Integer
        Dim sErrMsg As String = ""
        ' The connection string is assigned before each query; DataAdapter.Fill opens a closed
        ' connection itself and closes it again, so no explicit Open is needed here.
        gp_dbConn = New OleDb.OleDbConnection()
        gp_dsResult = New DataSet("DS_RESULT_TV")
        ' The previous cursor is saved so both the success path and the Catch can restore it;
        ' DoEvents lets the wait cursor paint before the blocking queries.
        Cursor_Save = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        Try
            ' Upper bound 7 gives eight slots, matching the eight bunruiName columns copied by the
            ' i = 0 To 7 loops below.
            ReDim Preserve strctHis.sBunrui(7)
            '***********************************************************************
            'メインインデックスから当該問題のデータを取得
            gsSQL = "SELECT MainIndex.FileID,"                                  '試験ファイルID
            gsSQL = gsSQL & "BunruiIndex.bunruiName,"
            gsSQL = gsSQL & "BunruiIndex_1.bunruiName,"
            gsSQL = gsSQL & "BunruiIndex_2.bunruiName,"
            gsSQL = gsSQL & "BunruiIndex_3.bunruiName,"
            gsSQL = gsSQL & "BunruiIndex_4.bunruiName,"
            gsSQL = gsSQL & "BunruiIndex_5.bunruiName,"
            gsSQL = gsSQL & "BunruiIndex_6.bunruiName,"
            gsSQL = gsSQL & "BunruiIndex_7.bunruiName,"
            gsSQL = gsSQL & "ExistIndex.ExistName,"                             '編集状態
            gsSQL = gsSQL & "ExistIndex_1.ExistName,"                           '解答状態
            gsSQL = gsSQL & "NanidoIndex.NanidoName,"                           '難易度
            gsSQL = gsSQL & "KaihouIndex.KaihouName,"                           '解放区分
            gsSQL = gsSQL & "MainIndex.DaimonID,"                               '問題ID
            gsSQL = gsSQL & "MainIndex.CommonNo,"                               '集計用問題番号
            gsSQL = gsSQL & "FileIndex.NyushiInfo "                             '大学・学部
            gsSQL = gsSQL & "FROM 検索結果表示用クエリ "                        '結果表示用クエリー
            ' Single quotes in the value are doubled (start 1, count -1 replaces every
            ' occurrence), so the value stays inside the SQL string literal.
            gsSQL = gsSQL & "WHERE MainIndex.DaimonNo='" & Replace(strctHis.sDaimonNo, "'", "''", 1, -1, CompareMethod.Text) & "'"
            gp_dbConn.ConnectionString = CreateDBConnStr()
            gp_daAdapter = New OleDb.OleDbDataAdapter(gsSQL, gp_dbConn)
            ' Each query fills the same DataSet under its own table name, so the second result
            ' does not mix with the first.
            gp_daAdapter.Fill(gp_dsResult, "t_MainIndex_TV")
            gp_dtTable = gp_dsResult.Tables("t_MainIndex_TV")
            lRecsCnt = gp_dtTable.Rows.Count
            ' Only the first row is used when several rows share the problem number.
            If 0 < lRecsCnt Then
                gp_dw2 = gp_dtTable.Rows(0)
                ' Concatenating with "" turns a DBNull column into an empty string under Visual
                ' Basic's & operator.
                strctHis.sFileID = gp_dw2.Item(0) & ""
                For i = 0 To 7
                    ' Column 0 is FileID, so category i is column i + 1: columns 1 to 8 hold the
                    ' eight names, and the status fields start at column 9.
                    strctHis.sBunrui(i) = gp_dw2.Item(i + 1) & ""
                Next
                strctHis.sHenshu = gp_dw2.Item(9) & ""
                strctHis.sKaitou = gp_dw2.Item(10) & ""    '20080409
                strctHis.sNannido = gp_dw2.Item(11) & ""
                strctHis.sHoshiki = gp_dw2.Item(12) & ""
                strctHis.iDaimonID = gp_dw2.Item(13) & ""
                strctHis.sCommonNo = gp_dw2.Item(14) & ""
                strctHis.sNyushiInfo = gp_dw2.Item(15) & ""
            Else
                ' With no match, every field is cleared so values from a previous call on the same
                ' structure do not remain.
                strctHis.sFileID = ""                                               '試験ファイルID
                For i = 0 To 7
                    strctHis.sBunrui(i) = "" '配列ゼロクリア
                Next
                strctHis.sHenshu = ""   '編集状態
                strctHis.sKaitou = ""   '解答状態
                strctHis.sNannido = ""  '難易度
                strctHis.sHoshiki = ""  '方式
                strctHis.iDaimonID = 0  '問題ID
                strctHis.sCommonNo = "" '集計用問題番号
                strctHis.sNyushiInfo = "" '大学・学部
            End If
            gp_dbConn.Close()
            '***********************************************************************
            'テストログからメモ、指摘事項情報を取得する
            gsSQL = "SELECT TestMemo,"                                  'メモ
            gsSQL = gsSQL & "FindItems "                               '指摘内容
            gsSQL = gsSQL & "FROM TestLogIndex "
            ' dateDate goes in its default text form between # delimiters, the Jet/Access
            ' date-literal syntax, and is compared with the first ten characters of the Date
            ' column.
            gsSQL = gsSQL & "WHERE LEFT(Date,10)=#" & strctHis.dateDate & "# "
            gsSQL = gsSQL & "AND SetName='" & Replace(strctHis.sSetName, "'", "''", 1, -1, CompareMethod.Text) & "' "
            gsSQL = gsSQL & "AND DaimonNo='" & Replace(strctHis.sDaimonNo, "'", "''", 1, -1, CompareMethod.Text) & "' "
            gp_dbConn.ConnectionString = CreateDBConnStr()
            gp_daAdapter = New OleDb.OleDbDataAdapter(gsSQL, gp_dbConn)
            gp_daAdapter.Fill(gp_dsResult, "t_TestLogIndex")
            gp_dtTable = gp_dsResult.Tables("t_TestLogIndex")
            lRecsCnt = gp_dtTable.Rows.Count
            ' With no matching log row, the memo and finding texts are cleared rather than left as
            ' they were.
            If 0 < lRecsCnt Then
                gp_dw2 = gp_dtTable.Rows(0)
                strctHis.sMemo = gp_dw2.Item(0) & ""
                strctHis.sFindItems = gp_dw2.Item(1) & ""
            Else
                strctHis.sMemo = "" 'メモ
                strctHis.sFindItems = "" '指摘内容
            End If
            gp_dbConn.Close()
            Cursor.Current = Cursor_Save
            GetHistoryETC_Info = sErrMsg
        Catch ept As Exception
            Cursor.Current = Cursor_Save
            ' Err.Number and Err.Description describe the caught exception, giving a result such
            ' as the error number, a colon and the message.
            GetHistoryETC_Info = CStr(Err.Number) & ":" & Err.Description
        End Try
    End Function
    '---------------------------------------------------------------------------------------
    '   機能:オプションメニュークリック 
    '   備考:20080404
    '---------------------------------------------------------------------------------------
    Private Sub MenuTOption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTOption.Click
        ' ShowDialog blocks until frmOption closes; pb_bChangeConfigFlag is checked only
        ' afterwards to decide whether a restart is offered.
        Dim frm As New frmOption
        frm.ShowDialog()
        Activate()
        If pb_bChangeConfigFlag Then
            If MsgBoxResult.Yes = MsgBox("検索対象年度を反映するにはプログラムを一旦終了する必要があります。" & vbNewLine & _
                                         "今すぐ終了してプログラムを再起動しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "確認") Then
                ' Element 0 of GetCommandLineArgs is the executable path, so copying starts at
                ' LBound + 1. The new argument string always begins with REBOOT and drops existing
                ' REBOOT tokens; for example, args {exe, "REBOOT", "X"} give "REBOOT X".
                Dim args() As String = System.Environment.GetCommandLineArgs()
                Dim arg As String = "REBOOT"
                Dim i As Integer
                ' GetUpperBound(0) above 0 means at least one argument follows the executable
                ' path.
                If 0 < args.GetUpperBound(0) Then
                    For i = LBound(args) + 1 To UBound(args)
                        If "REBOOT" <> Trim(args(i)) Then
                            arg &= " " & Trim(args(i))
                        End If
                    Next
                End If
                ' The new instance is launched before this form closes, passing the rebuilt
                ' arguments to the same executable.
                Call System.Diagnostics.Process.Start(Application.ExecutablePath, arg)
                Me.Close()
            End If
        End If
    End Sub
    '---------------------------------------------------------------------------------------
    '   20080522
    '---------------------------------------------------------------------------------------
    Private Sub SetJokenColumn()
        Try
            ' The condition string from GetSearchTreeJK is stored in pv_sNowJK; a failure only
            ' shows a message and leaves pv_sNowJK unchanged.
            pv_sNowJK = GetSearchTreeJK()
        Catch ex As Exception
            MessageBox.Show("(SetJokenColumn)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        Dim iSelectedLine As Integer
        Dim gp_dsResult As DataSet '//データセット
        Dim gp_dtTable As DataTable
        Try
            '---------------------------------------------------------------------------
            'フォーカスをはずして選択中の行を解除
            Call DelFocus()
            ' DelFocus runs first, then the row reported by GetSelectedLine_dbResult is
            ' unselected, so only the target row ends up highlighted.
            iSelectedLine = Me.GetSelectedLine_dbResult(dgResult)
            dgResult.UnSelect(iSelectedLine)
            '先頭行に移動
            iSelectedLine = 0
            ' Row 0 is both selected and made current; on an empty grid the exception is reported
            ' by the Catch below.
            dgResult.Select(iSelectedLine)
            dgResult.CurrentRowIndex = iSelectedLine
        Catch exp As Exception
            MessageBox.Show("(btnMoveFirst_Click)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    Private Sub btnLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLast.Click
        Dim iSelectedLine As Integer
        Dim gp_dsResult As DataSet '//データセット
        Dim gp_dtTable As DataTable
        Try
            '---------------------------------------------------------------------------
            'フォーカスをはずして選択中の行を解除
            Call DelFocus()
            ' The grid's DataSource is cast to a DataSet and its DataMember table gives the row
            ' count, so the last index is Rows.Count - 1; for example, 25 rows give 24.
            gp_dsResult = CType(dgResult.DataSource, DataSet)
            gp_dtTable = gp_dsResult.Tables(dgResult.DataMember)
            iSelectedLine = Me.GetSelectedLine_dbResult(dgResult)
            dgResult.UnSelect(iSelectedLine)
            '末行に移動
            iSelectedLine = gp_dtTable.Rows.Count - 1
            dgResult.Select(iSelectedLine)
            dgResult.CurrentRowIndex = iSelectedLine
        Catch exp As Exception
            MessageBox.Show("(btnMoveFirst_Click)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub
    '前行移動
    Private Sub btnMovePre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMovePre.Click
        Dim iSelectedLine As Integer
        Try
            '---------------------------------------------------------------------------
            'フォーカスをはずして選択中の行を解除
            Call DelFocus()
            iSelectedLine = Me.GetSelectedLine_dbResult(dgResult)
            dgResult.UnSelect(iSelectedLine)
            ' Moves up one row and clamps at 0, so from row 0 the current row stays 0.
            iSelectedLine = iSelectedLine - 1
            If iSelectedLine < 0 Then iSelectedLine = 0
            dgResult.CurrentRowIndex = iSelectedLine
        Catch exp As Exception
            MessageBox.Show("(btnMoveFirst_Click)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub
    '次行に移動
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim iSelectedLine As Integer
        Dim gp_dsResult As DataSet '//データセット
        Dim gp_dtTable As DataTable
        Try
            '---------------------------------------------------------------------------
            'フォーカスをはずして選択中の行を解除
            Call DelFocus()
            ' The bound table is read to get the upper limit for the clamp below.
            gp_dsResult = CType(dgResult.DataSource, DataSet)
            gp_dtTable = gp_dsResult.Tables(dgResult.DataMember)
            iSelectedLine = Me.GetSelectedLine_dbResult(dgResult)
            dgResult.UnSelect(iSelectedLine)
            ' Moves down one row and clamps at the last index; with 10 rows and row 9 current, the
            ' index stays 9.
            iSelectedLine = iSelectedLine + 1
            If iSelectedLine >= gp_dtTable.Rows.Count Then _
                iSelectedLine = gp_dtTable.Rows.Count - 1
            dgResult.CurrentRowIndex = iSelectedLine
        Catch exp As Exception
            MessageBox.Show("(btnMoveFirst_Click)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub
    '検索ボタン押下
    Private Sub btnGo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGo.Click
        ' The search button and Enter in cboFreeWord both route to ZenbunKensaku, so both go
        ' through the same normalization and history steps.
        Call ZenbunKensaku()
    End Sub
    '---------------------------------------------------------------------------------------------
    '機能：「ヘルプ」ボタンイベント
    '備考：20080523
    '---------------------------------------------------------------------------------------------
    Private Sub btnGoHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGoHelp.Click
        Dim sHelpFile As String
        Try
            '*******************************************************************************
            'ヘルプファイル存在チェック
            sHelpFile = Application.StartupPath & "\Files\search_tips.htm"
            If False = File.Exists(sHelpFile) Then
                MessageBox.Show("ヘルプファイルが見つかりません" & vbNewLine & _
                                vbNewLine & sHelpFile, "エラー", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            Try
                ' Starting a document path opens it with the shell's associated program; a launch
                ' failure is swallowed here and never reaches the outer error message.
                Call System.Diagnostics.Process.Start(sHelpFile)
            Catch ex As Exception
            End Try
        Catch ept As Exception
            MessageBox.Show("(btnGoHelp_Click)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    '---------------------------------------------------------------------------------------------
    '機能：キーのキーコードを取得する
    '   ：リターンキーのとき問題検索を開始する
    '----------------------------------------------------------------------------------
    Private Sub cboFreeWord_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboFreeWord.KeyPress
        Try
            ' Asc(KeyChar) 13 is carriage return; setting Handled stops the combo from processing
            ' Enter itself before the search runs.
            Dim Keycode As Integer = Asc(e.KeyChar)
            If Keycode = 13 Then    '13=VK_RETURN
                e.Handled = True
                Call ZenbunKensaku()
            End If
        Catch ex As Exception
            MessageBox.Show("(cboFreeWord_KeyPress)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    '---------------------------------------------------------------------------------------------
    '機能：全文検索
    '備考：キーワード検索をキーワードテーブルとオートコンプリートに記録する
    '      キーワードテーブル行数が20を超える場合、KeyDateの古いものから削除する。
    '----------------------------------------------------------------------------------
    Private Sub ZenbunKensaku()
        ' Normalizes the keyword, builds the search-tree label, records history, then searches;
        ' the order matters because the history methods read the normalized text back from
        ' cboFreeWord.
        Dim sErrMsg As String = ""
        Dim iReturnesult As Integer
        Dim sMsg As String
        Dim sZenbunWord As String
        Dim sTreeZenbunScope As String
        Try
            Call DelFocus()
            Call PlaySound("Click4.wav")
            ' Full-width spaces become half-width and the text is trimmed; the loop then halves
            ' runs of spaces until none remain, so "a   b" becomes "a b".
            sZenbunWord = Trim(cboFreeWord.Text.Replace("　", " "))
            Do While (0 < InStr(sZenbunWord, "  ", CompareMethod.Text))
                sZenbunWord = sZenbunWord.Replace("  ", " ")
            Loop
            ' Full-width curly quotes become ASCII double quotes, so the phrase check below can
            ' detect a leading and trailing quote.
            sZenbunWord = sZenbunWord.Replace("“", """")
            sZenbunWord = sZenbunWord.Replace("”", """") '半角コーテションに強制変換
            '--------------------------------------------------------------------------
            cboFreeWord.Text = sZenbunWord
            '--------------------------------------------------------------------------
            '空白だったら終了
            If (sZenbunWord = "") Or (sZenbunWord = """""") Then
                ' Stops when the text is empty or only a pair of quotes. By this point the
                ' normalized text has already been written back to cboFreeWord for the history
                ' methods.
                Exit Sub
            End If
            ' The label is ">" plus the scope constant for the selected radio button, then the
            ' keyword and "]"; it identifies this search in the search tree.
            sTreeZenbunScope = ">"
            If rdoDaigaku.Checked Then
                sTreeZenbunScope = sTreeZenbunScope & STR_TREEFREEDAIGAKU
            ElseIf rdoMondai.Checked Then
                '--------------------------------------------------------------------------
                '　実装 20080721
                Dim sZenbunWordList() As String = Split(sZenbunWord, " ", -1, CompareMethod.Text)
                ' In problem-text mode the words are split on single spaces. A quoted phrase is
                ' rebuilt from its parts joined by single spaces and skips the keyword limit.
                ' Unquoted input with more than MAX_JK_FREEWORD words aborts before any history is
                ' written.
                If ("""" = Strings.Left(sZenbunWord, 1) And _
                    """" = Strings.Right(sZenbunWord, 1)) Then
                    '"**"で指定
                    Dim i As Integer
                    sZenbunWord = ""
                    For i = LBound(sZenbunWordList) To UBound(sZenbunWordList)
                        sZenbunWord = sZenbunWord & sZenbunWordList(i) & " "
                    Next
                    sZenbunWord = Trim(sZenbunWord)
                Else
                    ' For example, "a b c" splits into 3 words, and it is rejected only when
                    ' MAX_JK_FREEWORD is below 3.
                    If (MAX_JK_FREEWORD < sZenbunWordList.Length) Then
                        MsgBox("キーワードは" & MAX_JK_FREEWORD & "個以下で指定してください。", MsgBoxStyle.Exclamation, "エラー")
                        Exit Sub
                    End If
                End If

                sTreeZenbunScope = sTreeZenbunScope & STR_TREEFREEMONDAI
            ElseIf rdoMemo.Checked Then
                sTreeZenbunScope = sTreeZenbunScope & STR_TREEFREEMEMO
            ElseIf rdoBunrui.Checked Then
                sTreeZenbunScope = sTreeZenbunScope & STR_TREEFREEBUNRUI
            End If
            sTreeZenbunScope = sTreeZenbunScope & sZenbunWord & "]"
            ' If the search tree already holds this exact label, the search is not repeated and no
            ' history is recorded.
            If True = Me.IsExistSearchTree(sTreeZenbunScope) Then
                Exit Sub
            End If
            ' The keyword is inserted or its date refreshed before Del_KeyIndex runs, so it counts
            ' toward the 20-row limit and, being newest, is not the first to be deleted.
            Call InsertKeyWord()            'キーワード履歴にコントロールの中の文字を記録する
            sMsg = Del_KeyIndex(sErrMsg)    'キーワード履歴テーブルの行数が２０を超える場合、
                                            '古い履歴を削除する

            Call SetKeyWord()               'オートコンプリートリストにコントロール中の文字を記録する
            ' Each scope maps to a JKFreeWord case: 1 memo, 2 university/faculty, 3 problem text,
            ' 4 category name. A nonzero hit count adds the label to the search tree; zero hits
            ' call RollbackSQLHistory instead.
            If rdoMemo.Checked Then
                iReturnesult = JKFreeWord(1, sZenbunWord)       '全文検索全条件メモ
                If 0 <> iReturnesult Then
                    Call Me.AddSearchTree(sTreeZenbunScope)
                    Exit Sub
                End If
                RollbackSQLHistory()
            ElseIf rdoDaigaku.Checked Then
                iReturnesult = JKFreeWord(2, sZenbunWord)       '全文検索全条件大学・学部
                If 0 <> iReturnesult Then
                    Call Me.AddSearchTree(sTreeZenbunScope)
                    Exit Sub
                End If
                RollbackSQLHistory()
            ElseIf rdoMondai.Checked Then
                iReturnesult = JKFreeWord(3, sZenbunWord)       '全文検索全条件問題文
                If 0 <> iReturnesult Then
                    Call Me.AddSearchTree(sTreeZenbunScope)
                    Exit Sub
                End If
                RollbackSQLHistory()
            ElseIf rdoBunrui.Checked Then
                iReturnesult = JKFreeWord(4, sZenbunWord)       '全文検索全条件分類名
                If 0 <> iReturnesult Then
                    Call Me.AddSearchTree(sTreeZenbunScope)
                    Exit Sub
                End If
                RollbackSQLHistory()
            End If
        Catch ex As Exception
            MessageBox.Show("(btnGo_Click)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub
    '---------------------------------------------------------------------------------------------
    '機能：フリーワード検索
    '戻値：該当件数   ０：該当データ無し
    '機能：全条件使用フリーワード検索
    '----------------------------------------------------------------------------------
    Private Function JKFreeWord(ByVal iCase As Integer, ByRef sFreeWord As String) As Integer
        ' MakeJokenWord builds the conditions, GetRecords fills dgResult and returns the hit
        ' count, and ShowRecords refreshes the display. pb_iSearchTreeIndex advances only on hits,
        ' but SetColorSearchTree runs either way. On an exception the function returns its default
        ' of 0, so the caller rolls back.
        Dim iReturnesult As Integer
        '各種ＳＱＬ文作成
        Try
            ' The wait cursor is reset on both the normal path and the Catch path.
            Me.Cursor = Cursors.WaitCursor
            Call MakeJokenWord(iCase, sFreeWord)
            iReturnesult = GetRecords(dgResult)        'データセット取得表示
            Call ShowRecords()
            If (iReturnesult = 0) Then
                MessageBox.Show("該当するデータが１件もありません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                pb_iSearchTreeIndex = pb_iSearchTreeIndex + 1
            End If
            Call SetColorSearchTree(pb_iSearchTreeIndex)
            Me.Cursor = Cursors.Default
            JKFreeWord = iReturnesult
            Exit Function
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラー")                '20080609
            GoTo Exit_Label
        End Try
Exit_Label:
    End Function
    '---------------------------------------------------------------------------------------------
    '機能：キーワードをキーワードテーブルに記録する
    '戻値：なし
    '機能：未登録ならキーワードテーブルにデータを追加、登録済みなら日時を更新
    '----------------------------------------------------------------------------------
    Private Sub InsertKeyWord()
        ' Looks up the trimmed combo text in KeyIndex. A new keyword is inserted through
        ' Set_KeyIndex; an existing one gets a fresh KeyDate through Set_KeyDate, which moves it
        ' to the back of Del_KeyIndex's oldest-first order.
        Dim i As Integer
        '------------------------------------------------------------------
        'キーワードテーブルデータセットを取得する
        Dim dbConnection As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim dsResult As DataSet = New DataSet("DS_RESULT")
        Dim sqlString As String
        Dim daAdapter As OleDb.OleDbDataAdapter
        Dim sKeyID As String = ""
        Dim dtTable As DataTable
        Dim lRecsCnt As Integer
        Dim gp_dw2 As DataRow
        '------------------------------------------------------------------
        Try
            dbConnection.ConnectionString = CreateDBConnStr()
            sqlString = "SELECT KeyID "
            sqlString = sqlString & "FROM KeyIndex "
            ' The keyword is trimmed and its quotes doubled the same way in the lookup, the update
            ' and the insert, so all three match the same KeyWord value.
            sqlString = sqlString & "WHERE " & "KeyWord= '" & Replace(Trim(cboFreeWord.Text), "'", "''", 1, -1, CompareMethod.Text) & "'"
            daAdapter = New OleDb.OleDbDataAdapter(sqlString, dbConnection)
            daAdapter.Fill(dsResult, "t_DataSet")
            dtTable = dsResult.Tables("t_DataSet")
            dbConnection.Close()
            lRecsCnt = dtTable.Rows.Count
            If (lRecsCnt = 0) Then 'キーワード未登録の場合
                Call Set_KeyIndex(sKeyID)
            Else
                Call Set_KeyDate(sKeyID)
            End If

        Catch ex As Exception
            MessageBox.Show("(GetDataTable)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub
    '---------------------------------------------------------------------------------------------
    '機能：キーワードテーブルの検索日時を更新する
    '戻値：エラー番号（正常時は引数の値）
    '----------------------------------------------------------------------------------
    Public Function Set_KeyDate(ByRef sErrMsg As String) As String
        ' Writes the current time, formatted as text, into KeyDate for every row whose KeyWord
        ' equals the trimmed combo text. Returns the incoming sErrMsg on success; on failure it
        ' returns Err.Number as text and puts the description into sErrMsg.
        Dim dbConnection As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim sqlString As String
        Dim Command_SQL As OleDb.OleDbCommand
        Try
            sqlString = "UPDATE KeyIndex "
            sqlString = sqlString & "SET KeyDate = '" & Format(Now(), "") & "' "
            sqlString = sqlString & "WHERE KeyWord = '" & Replace(Trim(cboFreeWord.Text), "'", "''", 1, -1, CompareMethod.Text) & "'"
            dbConnection.ConnectionString = CreateDBConnStr()
            dbConnection.Open()
            Command_SQL = New OleDb.OleDbCommand(sqlString, dbConnection)
            Command_SQL.ExecuteNonQuery()
            dbConnection.Close()
            Set_KeyDate = sErrMsg
        Catch ex As Exception
            Set_KeyDate = CStr(Err.Number)
            sErrMsg = Err.Description
        End Try
    End Function
    '---------------------------------------------------------------------------------------------
    '機能：キーワードをキーワードテーブルに追加する
    '戻値：エラー番号（正常時は引数の値）
    '機能：キーワードテーブルにデータを追加
    '----------------------------------------------------------------------------------
    Public Function Set_KeyIndex(ByRef sErrMsg As String) As String
        ' Inserts positional values KeyID, KeyWord, KeyDate, so the statement relies on that
        ' column order in KeyIndex. The new KeyID is Get_MaxKeyID's result; for example, with a
        ' current maximum of 12 the new row gets 13.
        Dim dbConnection As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim sqlString As String
        Dim Command_SQL As OleDb.OleDbCommand
        Dim iMaxKeyID As Integer
        Try
            ' The next ID is read just before the insert; the two steps are separate statements
            ' with no transaction around them.
            iMaxKeyID = Get_MaxKeyID()
            sqlString = "INSERT INTO KeyIndex "
            sqlString = sqlString & "VALUES(" & (iMaxKeyID) & _
                        ",'" & Replace(Trim(cboFreeWord.Text), "'", "''", 1, -1, CompareMethod.Text) & _
                        "','" & Format(Now(), "") & "')"
            dbConnection.ConnectionString = CreateDBConnStr()
            dbConnection.Open()
            Command_SQL = New OleDb.OleDbCommand(sqlString, dbConnection)
            Command_SQL.ExecuteNonQuery()
            dbConnection.Close()
            Set_KeyIndex = sErrMsg
        Catch ex As Exception
            Set_KeyIndex = CStr(Err.Number)
            sErrMsg = Err.Description
        End Try
    End Function
    '---------------------------------------------------------------------------------------------
    '機能：キーワードテーブルの次に使うKeyIDを返す
    '戻値：最大KeyID + 1（データ無しの場合は1）
    '----------------------------------------------------------------------------------
    Public Function Get_MaxKeyID() As Integer
        ' MAX over an empty table still returns one row whose value is null, which the & "" test
        ' turns into "" so the first ID is 1. If the query throws, a message is shown and the
        ' function returns 0.
        Dim dbConnection As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim dsResult As DataSet = New DataSet("DS_RESULT")
        Dim sqlString As String
        Dim daAdapter As OleDb.OleDbDataAdapter
        Dim dtTable As DataTable
        Try
            dbConnection.ConnectionString = CreateDBConnStr()
            sqlString = "SELECT MAX(KeyID) "
            sqlString = sqlString & "FROM KeyIndex "
            daAdapter = New OleDb.OleDbDataAdapter(sqlString, dbConnection)
            daAdapter.Fill(dsResult, "t_DataSet")
            dtTable = dsResult.Tables("t_DataSet")
            dbConnection.Close()
            If (dtTable.Rows(0).Item(0) & "" = "") Then 'キーワードデータ無の場合
                Get_MaxKeyID = 1
            Else
                ' The MAX value is added to 1 through late-bound arithmetic, allowed by Option
                ' Strict Off.
                Get_MaxKeyID = dtTable.Rows(0).Item(0) + 1
            End If
        Catch ex As Exception
            MessageBox.Show("(GetDataTable)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラー")
        End Try
    End Function
    '---------------------------------------------------------------------------------------------
    '機能：キーワードテーブルデータを20項目までに保つ。
    '備考：キーワードテーブル行数が20を超える場合、
    '       最も古い検索キーワードデータから削除する。
    '----------------------------------------------------------------------------------
    Private Function Del_KeyIndex(ByRef sErrMsg As String) As String
        ' Reads all KeyIDs ordered by KeyDate, oldest first, and deletes from the front one row at
        ' a time until 20 remain. For example, 23 rows delete indices 0, 1 and 2, the count
        ' falling 22, 21, 20, and the loop exits.
        Dim dbConnection As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim dsResult As DataSet = New DataSet("DS_RESULT")
        Dim sqlString As String
        Dim daAdapter As OleDb.OleDbDataAdapter
        Dim dtTable As DataTable
        Dim gp_dw2 As DataRow
        Dim lRecsCnt As Integer
        Dim i As Integer
        Dim Command_SQL As OleDb.OleDbCommand
        Try
            Del_KeyIndex = ""
            dbConnection.ConnectionString = CreateDBConnStr()
            ' The connection is opened once here; Fill leaves an already open connection open, so
            ' every DELETE command reuses it.
            dbConnection.Open()
            sqlString = "SELECT KeyID "
            sqlString = sqlString & "FROM KeyIndex "
            sqlString = sqlString & "ORDER BY KeyDate"
            daAdapter = New OleDb.OleDbDataAdapter(sqlString, dbConnection)
            daAdapter.Fill(dsResult, "t_DataSet")
            dtTable = dsResult.Tables("t_DataSet")
            lRecsCnt = dtTable.Rows.Count
            If (lRecsCnt > 20) Then
                For i = 0 To CInt(lRecsCnt)
                    gp_dw2 = dtTable.Rows(i)
                    sqlString = "DELETE FROM KeyIndex WHERE KeyID = " & gp_dw2.Item(0)
                    Command_SQL = New OleDb.OleDbCommand(sqlString, dbConnection)
                    Call Command_SQL.ExecuteNonQuery()
                    lRecsCnt = lRecsCnt - 1
                    If lRecsCnt <= 20 Then
                        GoTo Exit_Label
                    End If
                Next
            End If
' Reached by the early GoTo or when 20 or fewer rows existed; the shared connection is closed and
' "" signals success, while a failure returns Err.Number as text and fills sErrMsg.
Exit_Label:
            dbConnection.Close()
            Del_KeyIndex = ""
        Catch ex As Exception
            Del_KeyIndex = CStr(Err.Number)
            sErrMsg = Err.Description
        End Try
    End Function

End Class
