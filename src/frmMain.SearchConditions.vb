' Handles the search-condition panel of the main form. It fills the keyword combo from KeyIndex,
' and it turns each condition tab's selections into one narrowing step of the current search. The
' year and exam-type handlers build an IN(...) fragment and append it with AND to the shared
' pb_sSQLstringWhere. The edit, answer, memo, faculty and classification steps instead pass their
' choice to a MakeJoken* helper. Next GetRecords fills dgResult and ShowRecords displays it. A
' step that finds rows adds a '>'-prefixed label to the search tree, and a step that finds none
' calls RollbackSQLHistory. Each handler that runs a search first asks IsExistSearchTree for its
' label and stops if that label is already there.
Imports System.Data.OleDb

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "キーワードの設定"
    ''' <summary>
    ''' 検索条件の指定→キーワードの設定
    ''' </summary>
    Private Sub SetKeyWord()

        ' Reads KeyIndex and loads at most the first 20 keywords into cboFreeWord, in the order
        ' chosen by the two sort radio buttons; any failure is reported in a message box, not
        ' rethrown.
        Dim oTable As DataTable         '取得レコードを格納するためのテーブル

        Dim oRecord As DataRow
        Dim oDS As DataSet
        Dim iMaxRecord As Integer
        Dim i As Integer
        Dim oDBConnection As New OleDbConnection()  'データベース接続
        Dim sSQL As String          'SQL文

        oDS = New DataSet("DS_RESULT")

        Try
            ' SetDBFileName is only called when pb_sIndexFilePath is still Nothing, and it runs
            ' before CreateDBConnStr builds the connection string.
            If IsNothing(pb_sIndexFilePath) Then
                SetDBFileName()
            End If

            oDBConnection.ConnectionString = CreateDBConnStr()

            sSQL = "SELECT KeyWord "
            sSQL += "FROM KeyIndex "
            ' rdoHidukeJun gives newest-first order by KeyDate; every other state, including
            ' neither button checked, falls back to ascending KeyWord order.
            If rdoHidukeJun.Checked Then
                sSQL += "ORDER BY KeyDate DESC"
            Else
                sSQL += "ORDER BY KeyWord"
            End If

            'データアダプタにて指定されたSQL文の実行
            Dim oDAResult As New OleDbDataAdapter(sSQL, oDBConnection)

            'データアダプタにてデータセットにデータを流し込む
            oDAResult.Fill(oDS, "t_KeyWord")

            '結果取得用DataSetからの指定されたテーブル名のテーブルを取得
            oTable = oDS.Tables("t_KeyWord")

            '取得されたのレコード数を取得
            iMaxRecord = oTable.Rows.Count

            'キーワードのコンボボックスをクリア
            cboFreeWord.Items.Clear()

            'キーワードの設定
            If 0 < iMaxRecord Then
                ' Rows come back already sorted by the query, so the first 20 rows are the 20
                ' newest or the 20 lowest keywords.
                For i = 0 To iMaxRecord - 1
                    oRecord = oTable.Rows(i)
                    cboFreeWord.Items.Add(oRecord.Item(0))
                    ' Leaving at index 19 caps the combo at 20 entries: with 35 rows, rows 0 to 19
                    ' are added and 20 to 34 are skipped; with 5 rows the loop simply ends after
                    ' row 4.
                    If i = 19 Then Exit For
                Next
            End If

            ' OleDbDataAdapter.Fill opens a closed connection itself and closes it again when
            ' done, so the connection is never opened explicitly here.
            oDBConnection.Close()

        Catch oExcept As Exception
            ' The combo may already have been cleared when the error occurs, so after a failure it
            ' can be left empty or partly filled.
            MessageBox.Show("(SetKeyWord)" + _
                                "エラー番号：" + CStr(Err.Number) + ControlChars.CrLf + _
                                Err.Description, "エラー")
        End Try


    End Sub

#End Region

#Region "日付順/５０音順の選択"
    ''' <summary>
    ''' SetKeyWord reads rdoHidukeJun.Checked at call time, so the sort order follows the buttons'
    ''' current state rather than which button raised the event.
    ''' </summary>
    Private Sub rdoHidukeJun_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoHidukeJun.CheckedChanged
        SetKeyWord()
    End Sub

    ''' <summary>
    ''' Same reload as the other radio button; either change event refreshes the keyword list.
    ''' </summary>
    Private Sub rdo50OnJun_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo50OnJun.CheckedChanged
        SetKeyWord()
    End Sub
#End Region

#Region "タブコントロール"
    Private Sub TabCtrKensakuJoken_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabCtrKensakuJoken.SelectedIndexChanged
        ' Only tab 0 syncs the year checkboxes with the per-year flags in strctMySubject; other
        ' tabs leave them unchanged.
        If TabCtrKensakuJoken.SelectedIndex = 0 Then
            '検索条件[科目別年度]の年度表示を科目に合わせてコントロール
            chkJKNendo2012.Enabled = strctMySubject.b2012
            chkJKNendo2011.Enabled = strctMySubject.b2011
            chkJKNendo2010.Enabled = strctMySubject.b2010
            chkJKNendo2009.Enabled = strctMySubject.b2009
            chkJKNendo2008.Enabled = strctMySubject.b2008
            chkJKNendo2007.Enabled = strctMySubject.b2007
            chkJKNendo2006.Enabled = strctMySubject.b2006
            chkJKNendo2005.Enabled = strctMySubject.b2005
            chkJKNendo2004.Enabled = strctMySubject.b2004
            chkJKNendo2003.Enabled = strctMySubject.b2003
            chkJKNendo2002.Enabled = strctMySubject.b2002
            chkJKNendo2001.Enabled = strctMySubject.b2001
            chkJKNendo2000.Enabled = strctMySubject.b2000

        End If
    End Sub

#End Region

#Region "検索条件[科目別年度]入試年度全てはずす"
    ''' <summary>
    ''' Unticks all 13 year checkboxes; no query is run and pb_sSQLstringWhere is untouched.
    ''' </summary>
    Private Sub btnJKNendoAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKNendoAllOff.Click
        DelFocus()

        '音を鳴らす
        PlaySound("Type.wav")

        Me.Cursor = Cursors.WaitCursor

        chkJKNendo2012.Checked = False
        chkJKNendo2011.Checked = False
        chkJKNendo2010.Checked = False
        chkJKNendo2009.Checked = False
        chkJKNendo2008.Checked = False
        chkJKNendo2007.Checked = False
        chkJKNendo2006.Checked = False
        chkJKNendo2005.Checked = False
        chkJKNendo2004.Checked = False
        chkJKNendo2003.Checked = False
        chkJKNendo2002.Checked = False
        chkJKNendo2001.Checked = False
        chkJKNendo2000.Checked = False

        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "検索条件[科目別年度]実行ボタン押下"
    ''' <summary>
    ''' Builds a year condition from the ticked checkboxes, both as an SQL IN list and as a compact
    ''' tree label, then narrows the current result with it.
    ''' </summary>
    Private Sub btnJKNendoExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKNendoExec.Click
        Dim iWk As Integer
        ' Index i stands for year 2000 + i, so indexes 0 to 12 cover 2000 to 2012; the loops below
        ' depend on ascending index meaning ascending year.
        Dim bSelectFlags(12) As Boolean
        Dim bFlag As Boolean                '検索チェックフラグ
        Dim bFirst As Boolean
        Dim sSQLstring As String            '作成したSQL文
        Dim sTreeStr As String              '検索条件木表示データ
        Dim sStart As String                '複数年の場合の開始年度
        Dim sEnd As String                  '複数年の場合の終了年度
        Dim iLoop1 As Integer
        Dim iLoop2 As Integer
        Dim iMaxRecord As Integer

        DelFocus()

        bSelectFlags(12) = Me.chkJKNendo2012.Checked
        bSelectFlags(11) = Me.chkJKNendo2011.Checked
        bSelectFlags(10) = Me.chkJKNendo2010.Checked
        bSelectFlags(9) = Me.chkJKNendo2009.Checked
        bSelectFlags(8) = Me.chkJKNendo2008.Checked
        bSelectFlags(7) = Me.chkJKNendo2007.Checked
        bSelectFlags(6) = Me.chkJKNendo2006.Checked
        bSelectFlags(5) = Me.chkJKNendo2005.Checked
        bSelectFlags(4) = Me.chkJKNendo2004.Checked
        bSelectFlags(3) = Me.chkJKNendo2003.Checked
        bSelectFlags(2) = Me.chkJKNendo2002.Checked
        bSelectFlags(1) = Me.chkJKNendo2001.Checked
        bSelectFlags(0) = Me.chkJKNendo2000.Checked

        ' bFlag stays True only when no year is ticked, and in that case the method returns with
        ' no sound, cursor change or query.
        bFlag = True

        '年度が１つでもチェックされていれば処理を実行
        For iLoop1 = LBound(bSelectFlags) To UBound(bSelectFlags)
            If bSelectFlags(iLoop1) Then
                bFlag = False
            End If
        Next

        '年度がひとつもチェックされていなければ処理を中断
        If bFlag Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Try
            sTreeStr = ""
            sEnd = ""
            sStart = ""
            iWk = LBound(bSelectFlags)
            iLoop2 = LBound(bSelectFlags)
            iLoop1 = LBound(bSelectFlags)

            bFirst = True
            ' Ticking 2003, 2004, 2005 and 2008 gives "MainIndex.NendoCode
            ' IN(2003,2004,2005,2008)"; bFirst keeps the comma off the first entry.
            sSQLstring = "MainIndex.NendoCode IN("
            For iLoop1 = LBound(bSelectFlags) To UBound(bSelectFlags)
                If bSelectFlags(iLoop1) Then
                    If bFirst Then
                        bFirst = False
                        sSQLstring += CStr(2000 + iLoop1)
                    Else
                        sSQLstring += "," + CStr(2000 + iLoop1)
                    End If

                    ' The label is built from runs of consecutive ticked years: sEnd holds the
                    ' first year of the current run with its index in iLoop2, and sStart holds the
                    ' latest year of that run with its index in iWk. Years are written as their
                    ' last two digits plus 年.
                    If sEnd = "" Then
                        sEnd = Microsoft.VisualBasic.Right(CStr(2000 + iLoop1), 2) + "年"
                        iLoop2 = iLoop1
                    Else
                        sStart = Microsoft.VisualBasic.Right(CStr(2000 + iLoop1), 2) + "年"
                        iWk = iLoop1
                    End If

                Else
                    ' An unticked year closes the open run. A run of three or more years (iLoop2 +
                    ' 1 < iWk) is written as first～last; a run of two is written as first・last.
                    ' Tracing 2003 to 2005 plus 2008: at index 6 the label becomes "03年～05年", and
                    ' after the loop it becomes "03年～05年・08年".
                    If sEnd <> "" Then
                        If sTreeStr = "" Then
                            sTreeStr = sEnd
                        Else
                            sTreeStr += "・" + sEnd
                        End If

                        If sStart <> "" Then
                            If iLoop2 + 1 < iWk Then
                                sTreeStr += "～" + sStart
                            Else
                                sTreeStr += "・" + sStart
                            End If
                        End If
                        ' Clearing both strings marks that no run is open, so the next ticked year
                        ' starts a new one.
                        sEnd = ""
                        sStart = ""
                    End If
                End If
            Next

            sSQLstring += ")"

            ' A run that reaches 2012 has no unticked year after it, so it is closed here with the
            ' same rules as inside the loop. For example, 2010 and 2011 alone give "10年・11年".
            If sEnd <> "" Then
                If sTreeStr = "" Then
                    sTreeStr = sEnd
                Else
                    sTreeStr += "・" + sEnd
                End If

                If sStart <> "" Then
                    If iLoop2 + 1 < iWk Then
                        sTreeStr += "～" + sStart
                    Else
                        sTreeStr += "・" + sStart
                    End If
                End If
                sEnd = ""
                sStart = ""
            End If

            ' The duplicate check comes before pb_sSQLstringWhere is touched, so a repeated
            ' condition changes neither the SQL nor the result grid.
            If IsExistSearchTree(">" + sTreeStr) Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            PlaySound("Click4.wav")

            ' Conditions accumulate with AND across steps, so each step narrows the previous
            ' result instead of replacing it.
            If pb_sSQLstringWhere <> "" Then
                pb_sSQLstringWhere += " AND "
            End If
            pb_sSQLstringWhere += sSQLstring

            ' MakeBaseSQL must run after the WHERE text is extended, because GetRecords is called
            ' next to fill dgResult.
            MakeBaseSQL()

            iMaxRecord = GetRecords(dgResult)

            ShowRecords()

            ' SetColorSearchTree receives the index before it is advanced, whatever the row count.
            SetColorSearchTree(pb_iSearchTreeIndex)

            ' Only a step that returns rows advances pb_iSearchTreeIndex and gets a tree label.
            ' With zero rows, RollbackSQLHistory is called, the label is not added and a warning
            ' is shown.
            If 0 < iMaxRecord Then
                pb_iSearchTreeIndex += 1
                AddSearchTree(">" + sTreeStr)
            Else
                RollbackSQLHistory()
                Me.Cursor = Cursors.Default
                MessageBox.Show("該当するデータが１件もありません。", "エラー", MessageBoxButtons.OK, _
                                                                         MessageBoxIcon.Warning)
            End If

        Catch oExcept As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("エラー番号：" + CStr(Err.Number) + ControlChars.CrLf + _
                            Err.Description, "エラー")
        End Try

        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "検索条件[入試機構別]すべてはずす"
    ''' <summary>
    ''' Unticks the four exam-type checkboxes; no query is run.
    ''' </summary>
    Private Sub btnJKKousyuAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKKousyuAllOff.Click
        DelFocus()

        '音を鳴らす
        PlaySound("Type.wav")

        Me.Cursor = Cursors.WaitCursor

        chkJKKousyuSiritu.Checked = False
        chkJKKousyuCenter.Checked = False
        chkJKKousyuKokuritu.Checked = False
        chkJKKousyuKouritu.Checked = False

        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "検索条件[入試機構別]実行ボタン押下"
    ''' <summary>
    ''' Same flow as the year step, but over four fixed exam-type codes in UnivIndex.KousyuCode.
    ''' </summary>
    Private Sub btnJKKousyuExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKKousyuExec.Click
        Dim sSQLstring As String            '作成したSQL文
        Dim sTreeStr As String              '検索条件木表示データ
        Dim iMaxRecord As Integer           '検索レコード数
        Dim bFirst As Boolean

        DelFocus()

        '項目が１つでもチェックされていれば処理を実行
        If (chkJKKousyuSiritu.Checked Or chkJKKousyuCenter.Checked) = False Then
            If (chkJKKousyuKokuritu.Checked Or chkJKKousyuKouritu.Checked) = False Then
                Exit Sub
            End If
        End If

        Me.Cursor = Cursors.WaitCursor

        Try
            sTreeStr = ""
            bFirst = True

            ' The codes follow checkbox order, not numeric order: 私立 is 1, センター is 0, 国立 is 2 and
            ' 公立 is 3. Ticking 私立 and 国立 gives "UnivIndex.KousyuCode IN(1,2)" with the label
            ' "私立・国立".
            sSQLstring = "UnivIndex.KousyuCode IN("
            If chkJKKousyuSiritu.Checked Then
                If bFirst = False Then
                    sSQLstring += ","
                    sTreeStr += "・"
                End If
                sSQLstring += "1"
                sTreeStr += "私立"
                bFirst = False

            End If
            If chkJKKousyuCenter.Checked Then
                If bFirst = False Then
                    sSQLstring += ","
                    sTreeStr += "・"
                End If
                sSQLstring += "0"
                sTreeStr += "センター"
                bFirst = False
            End If
            If chkJKKousyuKokuritu.Checked Then
                If bFirst = False Then
                    sSQLstring += ","
                    sTreeStr += "・"
                End If
                sSQLstring += "2"
                sTreeStr += "国立"
                bFirst = False
            End If
            If chkJKKousyuKouritu.Checked Then
                If bFirst = False Then
                    sSQLstring += ","
                    sTreeStr += "・"
                End If
                sSQLstring += "3"
                sTreeStr += "公立"
                bFirst = False
            End If

            sSQLstring += ")"

            ' The label is checked before the WHERE text is extended, so ticking the same
            ' combination twice does nothing the second time.
            If IsExistSearchTree(">" + sTreeStr) Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            PlaySound("Click4.wav")

            If pb_sSQLstringWhere <> "" Then
                pb_sSQLstringWhere += " AND "
            End If
            pb_sSQLstringWhere += sSQLstring

            MakeBaseSQL()

            iMaxRecord = GetRecords(dgResult)

            ShowRecords()

            SetColorSearchTree(pb_iSearchTreeIndex)

            ' Zero rows roll back the just-appended fragment and leave the tree and
            ' pb_iSearchTreeIndex unchanged.
            If 0 < iMaxRecord Then
                pb_iSearchTreeIndex += 1
                AddSearchTree(">" + sTreeStr)
            Else
                RollbackSQLHistory()
                Me.Cursor = Cursors.Default
                MessageBox.Show("該当するデータが１件もありません。", "エラー", MessageBoxButtons.OK, _
                                                                         MessageBoxIcon.Warning)
            End If

        Catch oExcept As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("エラー番号：" + CStr(Err.Number) + ControlChars.CrLf + _
                            Err.Description, "エラー")
        End Try

        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "検索条件[編集の有無]編集ありボタン押下"
    ''' <summary>
    ''' Runs the 編集あり step. A zero return from JKHensyu makes this handler call RollbackSQLHistory;
    ''' the tree label is added only when rows were found.
    ''' </summary>
    Private Sub btnJKHensyuAri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKHensyuAri.Click
        Dim sTreeStr As String   '検索条件木表示データ

        sTreeStr = "編集あり"

        If IsExistSearchTree(">" + sTreeStr) Then
            Exit Sub

        End If

        ' If JKHensyu throws, its Catch returns no value, so it yields the Integer default 0 and
        ' this branch also rolls back.
        If JKHensyu(True) = 0 Then
            RollbackSQLHistory()

        Else
            AddSearchTree(">" + sTreeStr)

        End If

    End Sub
#End Region

#Region "検索条件[編集の有無]編集なしボタン押下"
    ''' <summary>
    ''' Mirror of the 編集あり handler, passing False so MakeJokenHensyuUmu receives the なし choice.
    ''' </summary>
    Private Sub btnJKHensyuNasi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKHensyuNasi.Click
        Dim sTreeStr As String   '検索条件木表示データ

        sTreeStr = "編集なし"

        If IsExistSearchTree(">" + sTreeStr) Then
            Exit Sub

        End If

        If JKHensyu(False) = 0 Then
            RollbackSQLHistory()

        Else
            AddSearchTree(">" + sTreeStr)

        End If

    End Sub
#End Region

#Region "検索条件[編集の有無]実行"
    ''' <summary>
    ''' Runs one edit-state step: MakeJokenHensyuUmu applies the condition, then GetRecords and
    ''' ShowRecords refresh the grid. The row count is returned, and the caller decides between
    ''' rollback and adding the label.
    ''' </summary>
    Private Function JKHensyu(ByVal bUmu As Boolean) As Integer
        Dim iMaxRecord As Integer

        Try
            DelFocus()

            PlaySound("Click4.wav")

            Me.Cursor = Cursors.WaitCursor

            MakeJokenHensyuUmu(bUmu)

            iMaxRecord = GetRecords(dgResult)

            ShowRecords()

            ' Unlike the year and exam-type handlers, the index is advanced here before
            ' SetColorSearchTree is called, and the rollback is left to the caller.
            If iMaxRecord = 0 Then
                MessageBox.Show("該当するデータが１件もありません。", "エラー", MessageBoxButtons.OK, _
                                                                         MessageBoxIcon.Warning)
            Else
                pb_iSearchTreeIndex += 1
            End If

            SetColorSearchTree(pb_iSearchTreeIndex)

            Me.Cursor = Cursors.Default

            Return iMaxRecord

        Catch oExcept As Exception
            Me.Cursor = Cursors.Default
        End Try

    End Function
#End Region

#Region "検索条件[解答の有無]解答ありボタン押下"
    ''' <summary>
    ''' Runs the 解答あり step; the duplicate check, zero-row rollback and label handling match the
    ''' edit-state buttons.
    ''' </summary>
    Private Sub btnJKKaitouAri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKKaitouAri.Click
        Dim sTreeStr As String   '検索条件木表示データ

        sTreeStr = "解答あり"

        If IsExistSearchTree(">" + sTreeStr) Then
            Exit Sub

        End If

        If JKKaitou(True) = 0 Then
            RollbackSQLHistory()

        Else
            AddSearchTree(">" + sTreeStr)

        End If

    End Sub
#End Region

#Region "検索条件[解答の有無]解答なしボタン押下"
    ''' <summary>
    ''' Passes False for the 解答なし choice; otherwise the same as the 解答あり handler.
    ''' </summary>
    Private Sub btnJKKaitouNasi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKKaitouNasi.Click
        Dim sTreeStr As String   '検索条件木表示データ

        sTreeStr = "解答なし"

        If IsExistSearchTree(">" + sTreeStr) Then
            Exit Sub

        End If

        If JKKaitou(False) = 0 Then
            RollbackSQLHistory()

        Else
            AddSearchTree(">" + sTreeStr)

        End If

    End Sub
#End Region

#Region "検索条件[解答の有無]実行"
    ''' <summary>
    ''' Same sequence as JKHensyu, with MakeJokenKaitouUmu building the answer-state condition from
    ''' bUmu.
    ''' </summary>
    Private Function JKKaitou(ByVal bUmu As Boolean) As Integer
        Dim iMaxRecord As Integer

        Try
            DelFocus()

            PlaySound("Click4.wav")

            Me.Cursor = Cursors.WaitCursor

            MakeJokenKaitouUmu(bUmu)

            iMaxRecord = GetRecords(dgResult)

            ShowRecords()

            ' Zero rows only produce a warning here; the caller performs RollbackSQLHistory when
            ' it sees 0.
            If iMaxRecord = 0 Then
                MessageBox.Show("該当するデータが１件もありません。", "エラー", MessageBoxButtons.OK, _
                                                                         MessageBoxIcon.Warning)
            Else
                pb_iSearchTreeIndex += 1
            End If

            SetColorSearchTree(pb_iSearchTreeIndex)

            Me.Cursor = Cursors.Default

            Return iMaxRecord

        Catch oExcept As Exception
            Me.Cursor = Cursors.Default
        End Try

    End Function
#End Region

#Region "検索条件[備考の有無]備考ありボタン押下"
    ''' <summary>
    ''' The tree label used is メモあり, so the duplicate check compares against that text.
    ''' </summary>
    Private Sub btnJKMemoAri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKMemoAri.Click
        Dim sTreeStr As String   '検索条件木表示データ

        sTreeStr = "メモあり"

        If IsExistSearchTree(">" + sTreeStr) Then
            Exit Sub

        End If

        If JKMemo(True) = 0 Then
            RollbackSQLHistory()

        Else
            AddSearchTree(">" + sTreeStr)

        End If

    End Sub
#End Region

#Region "検索条件[備考の有無]備考なしボタン押下"
    ''' <summary>
    ''' Passes False for the メモなし choice, with the same rollback-or-label decision on the return
    ''' value.
    ''' </summary>
    Private Sub btnJKMemoNasi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKMemoNasi.Click
        Dim sTreeStr As String   '検索条件木表示データ

        sTreeStr = "メモなし"

        If IsExistSearchTree(">" + sTreeStr) Then
            Exit Sub

        End If

        If JKMemo(False) = 0 Then
            RollbackSQLHistory()

        Else
            AddSearchTree(">" + sTreeStr)

        End If

    End Sub
#End Region

#Region "検索条件[備考の有無]実行"
    ''' <summary>
    ''' Same sequence as JKHensyu, with MakeJokenMemoUmu building the memo-state condition from
    ''' bUmu.
    ''' </summary>
    Private Function JKMemo(ByVal bUmu As Boolean) As Integer
        Dim iMaxRecord As Integer

        Try
            DelFocus()

            PlaySound("Click4.wav")

            Me.Cursor = Cursors.WaitCursor

            MakeJokenMemoUmu(bUmu)

            iMaxRecord = GetRecords(dgResult)

            ShowRecords()

            If iMaxRecord = 0 Then
                MessageBox.Show("該当するデータが１件もありません。", "エラー", MessageBoxButtons.OK, _
                                                                         MessageBoxIcon.Warning)
            Else
                pb_iSearchTreeIndex += 1
            End If

            SetColorSearchTree(pb_iSearchTreeIndex)

            Me.Cursor = Cursors.Default

            Return iMaxRecord

        Catch oExcept As Exception
            Me.Cursor = Cursors.Default
        End Try

    End Function
#End Region

#Region "検索条件[学部別を実行ボタン押下]"
    ''' <summary>
    ''' Does nothing when cmbJKKeitou is empty. With only cmbJKKeitou filled, its text is the label
    ''' and JKGakubu gets True. When cmbJKBunya is also filled, the more specific cmbJKBunya text is
    ''' the label and JKGakubu gets False.
    ''' </summary>
    Private Sub btnJKGakubu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKGakubu.Click
        Dim sTreeStr As String   '検索条件木表示データ

        If cmbJKKeitou.Text <> "" Then
            If cmbJKBunya.Text = "" Then
                sTreeStr = cmbJKKeitou.Text
                If IsExistSearchTree(">" + sTreeStr) Then
                    Exit Sub

                End If

                If JKGakubu(True) = 0 Then
                    RollbackSQLHistory()

                Else
                    AddSearchTree(">" + sTreeStr)

                End If
            Else
                sTreeStr = cmbJKBunya.Text
                If IsExistSearchTree(">" + sTreeStr) Then
                    Exit Sub

                End If

                If JKGakubu(False) = 0 Then
                    RollbackSQLHistory()

                Else
                    AddSearchTree(">" + sTreeStr)

                End If
            End If

        End If

    End Sub
#End Region

#Region "検索条件[学部別]実行"
    ''' <summary>
    ''' bFlag selects which code GetKeitouCode supplies. The DataTable that GetDataTable returns for
    ''' it, together with the same flag, goes to MakeJokenGakubu before the grid is refreshed. The
    ''' row count is returned, or 0 after an exception.
    ''' </summary>
    Private Function JKGakubu(ByVal bFlag As Boolean) As Integer
        Dim iMaxRecord As Integer
        Dim otable As DataTable

        Try
            DelFocus()

            PlaySound("Click4.wav")

            Me.Cursor = Cursors.WaitCursor

            otable = GetDataTable(GetKeitouCode(bFlag))

            MakeJokenGakubu(otable, bFlag)

            iMaxRecord = GetRecords(dgResult)

            ShowRecords()

            If iMaxRecord = 0 Then
                MessageBox.Show("該当するデータが１件もありません。", "エラー", MessageBoxButtons.OK, _
                                                                         MessageBoxIcon.Warning)
            Else
                pb_iSearchTreeIndex += 1
            End If

            SetColorSearchTree(pb_iSearchTreeIndex)

            Me.Cursor = Cursors.Default

            Return iMaxRecord

        Catch oExcept As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Function

#End Region

#Region "検索条件[問題内容]を実行ボタン押下"
    ''' <summary>
    ''' Uses the deepest classification list that has a selection. A deeper list is used only when
    ''' every shallower list has exactly one selection. The level (1, 2 or 3) and the selected names
    ''' go to JKMondaiNaiyou. The Not checkbox wraps the label as STR_TREENOT + label + ")".
    ''' </summary>
    Private Sub btnJKMondaiNaiyou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKMondaiNaiyou.Click
        Dim bFlag As Boolean
        Dim sTreeStr As String      '検索条件木表示データ
        Dim sWord() As String
        Dim iLoop1 As Integer

        bFlag = chkJKMondaiNaiyouNot.Checked
        ' Several top-level selections stop the descent, so any selection in lboxJKCyubunrui or
        ' lboxJKSyoubunrui is ignored in that case.
        Select Case lboxJKDaibunrui.SelectedIndices.Count
            Case 0
                Exit Sub

            Case 1
                Select Case lboxJKCyubunrui.SelectedIndices.Count
                    Case 0
                        ReDim sWord(0)
                        sWord(0) = CType(lboxJKDaibunrui.SelectedItem, String)
                        If bFlag Then
                            sTreeStr = STR_TREENOT + sWord(0) + ")"
                        Else
                            sTreeStr = sWord(0)
                        End If

                        If IsExistSearchTree(">" + sTreeStr) Then
                            Exit Sub
                        End If

                        ' JKMondaiNaiyou returns a row count, and the If treats any nonzero count
                        ' as success.
                        If JKMondaiNaiyou(1, sWord, bFlag) Then
                            AddSearchTree(">" + sTreeStr)
                        Else
                            RollbackSQLHistory()
                        End If

                    Case 1
                        Select Case lboxJKSyoubunrui.SelectedIndices.Count
                            Case 0
                                ReDim sWord(0)
                                sWord(0) = CType(lboxJKCyubunrui.SelectedItem, String)
                                If bFlag Then
                                    sTreeStr = STR_TREENOT + sWord(0) + ")"
                                Else
                                    sTreeStr = sWord(0)
                                End If


                                If IsExistSearchTree(">" + sTreeStr) Then
                                    Exit Sub
                                End If

                                If JKMondaiNaiyou(2, sWord, bFlag) Then
                                    AddSearchTree(">" + sTreeStr)
                                Else
                                    RollbackSQLHistory()
                                End If

                            Case 1
                                ReDim sWord(0)
                                sWord(0) = CType(lboxJKSyoubunrui.SelectedItem, String)
                                If bFlag Then
                                    sTreeStr = STR_TREENOT + sWord(0) + ")"
                                Else
                                    sTreeStr = sWord(0)
                                End If

                                If IsExistSearchTree(">" + sTreeStr) Then
                                    Exit Sub
                                End If

                                If JKMondaiNaiyou(3, sWord, bFlag) Then
                                    AddSearchTree(">" + sTreeStr)
                                Else
                                    RollbackSQLHistory()
                                End If

                            Case Else
                                ' Several bottom-level names become one label joined with
                                ' STR_TREEORSEP and are all passed at level 3, just like a single
                                ' selection.
                                ReDim sWord(lboxJKSyoubunrui.SelectedIndices.Count - 1)

                                sTreeStr = ""

                                For iLoop1 = LBound(sWord) To UBound(sWord)
                                    sWord(iLoop1) = CType(lboxJKSyoubunrui.SelectedItems(iLoop1), String)
                                    sTreeStr += sWord(iLoop1)
                                    If iLoop1 < UBound(sWord) Then
                                        sTreeStr += STR_TREEORSEP
                                    End If
                                Next

                                If bFlag Then
                                    sTreeStr = STR_TREENOT + sTreeStr + ")"
                                End If

                                If IsExistSearchTree(">" + sTreeStr) Then
                                    Exit Sub
                                End If

                                If JKMondaiNaiyou(3, sWord, bFlag) Then
                                    AddSearchTree(">" + sTreeStr)
                                Else
                                    RollbackSQLHistory()
                                End If

                        End Select

                    Case Else
                        ' Several mid-level selections are used at level 2, and lboxJKSyoubunrui
                        ' is not consulted.
                        ReDim sWord(lboxJKCyubunrui.SelectedIndices.Count - 1)

                        sTreeStr = ""
                        For iLoop1 = LBound(sWord) To UBound(sWord)
                            sWord(iLoop1) = CType(lboxJKCyubunrui.SelectedItems(iLoop1), String)
                            sTreeStr += sWord(iLoop1)
                            If iLoop1 < UBound(sWord) Then
                                sTreeStr += STR_TREEORSEP
                            End If
                        Next

                        If bFlag Then
                            sTreeStr = STR_TREENOT + sTreeStr + ")"
                        End If
                        If IsExistSearchTree(">" + sTreeStr) Then
                            Exit Sub
                        End If

                        If JKMondaiNaiyou(2, sWord, bFlag) Then
                            AddSearchTree(">" + sTreeStr)
                        Else
                            RollbackSQLHistory()
                        End If
                End Select

            Case Else
                ' Several top-level selections are joined into one label and passed at level 1.
                ReDim sWord(lboxJKDaibunrui.SelectedIndices.Count - 1)

                sTreeStr = ""
                For iLoop1 = LBound(sWord) To UBound(sWord)
                    sWord(iLoop1) = CType(lboxJKDaibunrui.SelectedItems(iLoop1), String)
                    sTreeStr += sWord(iLoop1)
                    If iLoop1 < UBound(sWord) Then
                        sTreeStr += STR_TREEORSEP
                    End If
                Next

                If bFlag Then
                    sTreeStr = STR_TREENOT + sTreeStr + ")"
                End If
                If IsExistSearchTree(">" + sTreeStr) Then
                    Exit Sub
                End If

                If JKMondaiNaiyou(1, sWord, bFlag) Then
                    AddSearchTree(">" + sTreeStr)
                Else
                    RollbackSQLHistory()
                End If
        End Select

    End Sub
#End Region

#Region "検索条件[問題内容]実行"
    ''' <summary>
    ''' Maps each selected name to its BunruiCode and hands the codes, the level iCase and the Not
    ''' flag to MakeJokenBunrui, then refreshes the grid. It returns the row count.
    ''' </summary>
    Private Function JKMondaiNaiyou(ByVal iCase As Integer, ByRef sWord() As String, _
                ByRef bNot As Boolean) As Integer
        Dim iMaxRecord As Integer
        Dim iLoop As Integer
        Dim sBunruiCode() As String
        Dim otable As DataTable
        Dim sSQLstring As String

        Try
            DelFocus()

            PlaySound("Click4.wav")

            Me.Cursor = Cursors.WaitCursor

            ' sBunruiCode has the same bounds as sWord, so codes stay in the same order as the
            ' selected names.
            ReDim sBunruiCode(UBound(sWord))

            For iLoop = LBound(sBunruiCode) To UBound(sBunruiCode)
                sSQLstring = "SELECT BunruiCode "
                sSQLstring += "FROM BunruiIndex "
                ' Single quotes in the name are doubled, so a name such as O'X is sent as 'O''X'
                ' inside the SQL literal.
                sSQLstring += "WHERE BunruiName2 = '" + Replace(sWord(iLoop), "'", "''") + "'"
                otable = GetDataTable(sSQLstring)
                ' Only the first matching row is used. A name with no row makes Rows(0) throw; the
                ' Catch then restores the cursor, the function returns 0 and the caller rolls
                ' back.
                sBunruiCode(iLoop) = CType(otable.Rows(0).Item(0), String)
            Next

            MakeJokenBunrui(sBunruiCode, iCase, bNot)

            iMaxRecord = GetRecords(dgResult)

            ShowRecords()

            If iMaxRecord = 0 Then
                MessageBox.Show("該当するデータが１件もありません。", "エラー", MessageBoxButtons.OK, _
                                                                         MessageBoxIcon.Warning)
            Else
                pb_iSearchTreeIndex += 1
            End If

            SetColorSearchTree(pb_iSearchTreeIndex)

            Me.Cursor = Cursors.Default

            Return iMaxRecord

        Catch oExcept As Exception
            Me.Cursor = Cursors.Default
        End Try

    End Function

#End Region

#Region "検索条件[大学]"
    ''' <summary>
    ''' Does nothing when cmbJKKanaGyou is empty. With only cmbJKKanaGyou filled, its text is the
    ''' label and JKDaigaku gets True. When cmbJKKana is also filled, its text is the label and
    ''' JKDaigaku gets False. A zero return rolls back, and any other return adds the label.
    ''' </summary>
    Private Sub btnJKDaigaku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKDaigaku.Click
        Dim sTreeStr As String   '検索条件木表示データ

        If cmbJKKanaGyou.Text <> "" Then
            If cmbJKKana.Text = "" Then
                sTreeStr = cmbJKKanaGyou.Text
                If IsExistSearchTree(">" + sTreeStr) Then
                    Exit Sub

                End If

                If JKDaigaku(True) = 0 Then
                    RollbackSQLHistory()

                Else
                    AddSearchTree(">" + sTreeStr)

                End If
            Else
                sTreeStr = cmbJKKana.Text
                If IsExistSearchTree(">" + sTreeStr) Then
                    Exit Sub

                End If

                If JKDaigaku(False) = 0 Then
                    RollbackSQLHistory()

                Else
                    AddSearchTree(">" + sTreeStr)

                End If

            End If

        End If

    End Sub
#End Region

End Class
