' Runs the narrowing searches on the detail-conditions tab and fills that tab's pick lists from
' index tables. Each button handler builds a display label for its condition and asks
' IsExistSearchTree whether ">" plus that label is already in the search tree; if it is, nothing
' runs. Otherwise it calls a JK* worker, which builds the condition through a MakeJoken* routine,
' counts rows with GetRecords(dgResult) and shows them. The worker advances the shared
' pb_iSearchTreeIndex only on a non-empty result. The handler then adds the label to the tree on a
' non-zero count, or calls RollbackSQLHistory on zero. The combo handlers cascade: choosing a
' parent item requeries the child list through SetCmbWord, and the Get*Code functions build, but
' do not run, SQL that reads codes from the current combo texts.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '---------------------------
    '  ｢詳細｣タブ内コマンド
    '---------------------------

    '================================================================================
    '機能      : ｢大学｣ボタン押下処理
    '
    '機能説明  : 
    '
    '返り値    : 正常終了///0　エラー///9
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Function JKDaigaku(ByVal bFlag As Boolean) As Integer
        ' Narrows by the kana selection. bFlag True matches the whole kana row (GyouName only);
        ' False also matches the single kana (AiueoName). The codes are read first and then handed
        ' to MakeJokenDaigaku.
        Try

            Call DelFocus()

            Call PlaySound("Click4.wav")

            '▼マウスカーソルをビジー状態にする
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Dim dt As DataTable

            '大学で絞込み用コードテーブルを作成
            dt = GetDataTable(GetAiueoCode(bFlag))

            ' dt can be Nothing if the lookup query failed, because GetDataTable shows its own
            ' message and returns Nothing rather than throwing.
            Call MakeJokenDaigaku(dt, bFlag)

            '絞込み結果件数を抽出
            Dim iRecordSu As Integer
            ' The count is read from the result grid after the condition is applied. It is also
            ' this function's return value, which decides whether the caller adds a tree node or
            ' rolls back.
            iRecordSu = GetRecords(dgResult)

            Call ShowRecords()

            ' On zero hits the user is told, and pb_iSearchTreeIndex is left unchanged so the
            ' per-search count array does not gain an entry for a search that will be rolled back.
            If iRecordSu = 0 Then
                Call MessageBox.Show("該当するデータが１件もありません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                '検索毎の結果件数保持配列の要素を1つ増やす
                pb_iSearchTreeIndex = pb_iSearchTreeIndex + 1
            End If

            ' Runs on both outcomes, so the tree colouring always reflects the index as it stands
            ' after this search.
            Call SetColorSearchTree(pb_iSearchTreeIndex)

            '▼マウスカーソルを元に戻す
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' If an exception jumps to Catch before this line, the function's Integer result keeps
            ' its default of 0, so any caller that tests for zero treats the failure as no hits.
            JKDaigaku = iRecordSu
        Catch ex As Exception

            ' There is no Finally, so the cursor must also be reset here. The error itself is
            ' then shown to the user.
            Me.Cursor = System.Windows.Forms.Cursors.Default
            ' Inside Catch, the VB Err object carries the number and description of the caught
            ' exception, so the message shows the same error as ex.
            Call MessageBox.Show("(JKDaigaku)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")

        End Try
    End Function


    '================================================================================
    '機能      : btnJKKaitou_Click(ｲﾍﾞﾝﾄ)  ｢詳細｣タブﾞ<解答>ボタン押下処理
    '
    '機能説明  : 
    '
    '返り値    :
    '
    '機能種別  : 
    '
    '備考      : frmMain.frm
    '================================================================================
    Private Sub btnJKKaitou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKKaitou.Click
        ' The NOT checkbox decides both the negation passed to the search and the NOT wrapping of
        ' the tree label.
        Dim bFlag As Boolean = chkJKKaitouNot.Checked

        Dim iRecordSu As Integer

        '選択された項目数を判断
        Dim iCount As Integer = lboxJKKaitou.SelectedIndices.Count
        ' With nothing selected the click does nothing at all: no sound, no cursor change and no
        ' history entry.
        If iCount = 0 Then
            Exit Sub
        End If

        '▲▼DBに合わせるため変換
        '解答方式番号		解答方式
        '	1			記述(5)"用意したが使われていない
        '	2			マーク(4)
        '	3			読み(3)
        '	4			記述＆マーク(2)
        '	5			小論文(1)
        Dim iKaihouCode(lboxJKKaitou.SelectedIndices.Count - 1) As Integer
        ' The array is sized to the number of selected items, so with one selection UBound is 0
        ' and the loop runs once.
        Dim i As Integer
        Dim sTreeStr As String
        sTreeStr = ""
        ' Each 0-based selected index becomes a 1-based list position, which is then remapped to
        ' the database code: positions 1,2,3,4,5 become codes 1,4,2,5,3. For example, selecting
        ' the 2nd and 4th items (indices 1 and 3) gives positions 2 and 4, which become codes 4
        ' and 5.
        For i = LBound(iKaihouCode) To UBound(iKaihouCode)
            iKaihouCode(i) = lboxJKKaitou.SelectedIndices(i) + 1
            Select Case iKaihouCode(i)
                Case 1
                    iKaihouCode(i) = 1
                Case 2
                    iKaihouCode(i) = 4
                Case 3
                    iKaihouCode(i) = 2
                Case 4
                    iKaihouCode(i) = 5
                Case 5
                    iKaihouCode(i) = 3
            End Select
            ' The label is built from the item texts in the same selection order as the codes. The
            ' same set of selections therefore always yields the same label, which the duplicate
            ' check relies on.
            sTreeStr = sTreeStr & lboxJKKaitou.SelectedItems(i)


            ' The OR separator goes only between items, never after the last one. Three selections
            ' A, B, C give "A" & sep & "B" & sep & "C".
            If i < UBound(iKaihouCode) Then
                sTreeStr = sTreeStr & STR_TREEORSEP
            End If
        Next i

        ' A negated label is STR_TREENOT plus the joined items plus a closing parenthesis. The
        ' negated and plain forms of the same selection therefore count as different searches.
        If bFlag = True Then
            sTreeStr = STR_TREENOT & sTreeStr & ")"
        End If

        '----------------------------------
        '★既に同じ意味の検索がされているか
        '----------------------------------
        If IsExistSearchTree(">" & sTreeStr) = True Then
            ' The check is made before any sound, cursor change or query, so repeating an existing
            ' search leaves the result grid and history untouched.
            Exit Sub
        End If

        '解答方式で絞込み
        iRecordSu = JKKaitouHoushiki(iKaihouCode, bFlag)
        ' A node is added only on hits. On zero hits, or when the worker fails and returns 0,
        ' RollbackSQLHistory is called instead and the tree stays without a node for this
        ' condition.
        If iRecordSu <> 0 Then
            AddSearchTree(">" & sTreeStr)
        Else
            RollbackSQLHistory()
        End If
    End Sub


    '================================================================================
    '機能      : ｢詳細｣タブ内ｺﾏﾝﾄﾞ
    '
    '機能説明  : 
    '
    '返り値    : 該当レコード件数
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Function JKKaitouHoushiki(ByRef iKaihouCode() As Integer, ByRef bNot As Boolean) As Integer

        ' The code array and flag arrive ByRef, but this function only reads them.
        Dim iRecordSu As Integer


        ' Follows the same sequence as JKDaigaku, except that the condition is built straight from
        ' the remapped answer-format codes, with no lookup query first.
        Try

            Call DelFocus()

            Call PlaySound("Click4.wav")

            '▼マウスカーソルをビジー状態にする
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' The codes here are already in database numbering. The list-position remapping
            ' happened in btnJKKaitou_Click.
            Call MakeJokenKaitou(iKaihouCode, bNot)

            '絞込み結果件数を抽出
            iRecordSu = GetRecords(dgResult)

            Call ShowRecords()

            If iRecordSu = 0 Then
                Call MessageBox.Show("該当するデータが１件もありません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                '検索毎の結果件数保持配列の要素を1つ増やす
                pb_iSearchTreeIndex = pb_iSearchTreeIndex + 1
            End If

            Call SetColorSearchTree(pb_iSearchTreeIndex)

            '▼マウスカーソルを元に戻す
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' On an exception this line is skipped, and the result stays at the Integer default of
            ' 0.
            JKKaitouHoushiki = iRecordSu
        Catch ex As Exception

            Me.Cursor = System.Windows.Forms.Cursors.Default
            Call MessageBox.Show("(JKKaitouHoushiki)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")

        End Try
    End Function


    '================================================================================
    '機能      : btnJKNanido_Click(ｲﾍﾞﾝﾄ)  ｢詳細｣タブ<<問題の難易度>>ボタン押下処理
    '
    '機能説明  : 
    '
    '返り値    :
    '
    '機能種別  : 
    '
    '備考      : frmMain.frm
    '================================================================================
    Private Sub btnJKNanido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKNanido.Click
        ' The NOT checkbox is read before the empty-selection test. It only matters once at least
        ' one difficulty is selected.
        Dim bFlag As Boolean = chkJKNanidoNot.Checked
        Dim iRecordSu As Integer
        '選択された項目数を判断
        Dim iCount As Integer = lboxJKNanido.SelectedIndices.Count
        ' With no selection the handler exits before any search or history change.
        If iCount = 0 Then
            Exit Sub
        End If

        '▲▼DBに合わせるため変換
        '難易度番号		難易度
        '	1			易(4)
        '	2			やや易(3)
        '	3			やや難(2)
        '	4			難(１)
        Dim iNanidoCode(lboxJKNanido.SelectedIndices.Count - 1) As Integer
        Dim i As Integer
        Dim sTreeStr As String
        sTreeStr = ""
        For i = LBound(iNanidoCode) To UBound(iNanidoCode)
            ' Each 1-based list position is reversed into the database code, so code = 5 −
            ' position. For example, the third item (index 2, position 3) becomes code 2, and the
            ' first item becomes 4.
            iNanidoCode(i) = lboxJKNanido.SelectedIndices(i) + 1
            Select Case iNanidoCode(i)
                Case 1
                    iNanidoCode(i) = 4
                Case 2
                    iNanidoCode(i) = 3
                Case 3
                    iNanidoCode(i) = 2
                Case 4
                    iNanidoCode(i) = 1
            End Select
            ' The label joins the selected item texts in the same order as the codes.
            sTreeStr = sTreeStr & lboxJKNanido.SelectedItems(i)

            ' The separator goes only between items, never after the last one.
            If i < UBound(iNanidoCode) Then
                sTreeStr = sTreeStr & STR_TREEORSEP
            End If
        Next i

        ' A negated label gets the NOT prefix and a closing parenthesis, so the negated and plain
        ' forms are separate tree entries.
        If bFlag = True Then
            sTreeStr = STR_TREENOT & sTreeStr & ")"
        End If

        '----------------------------------
        '★既に同じ意味の検索がされているか
        '----------------------------------
        If IsExistSearchTree(">" & sTreeStr) = True Then
            ' An identical label already in the tree stops the search before any query runs.
            Exit Sub
        End If

        '難易度で絞込み
        iRecordSu = JKNanido(iNanidoCode, bFlag)
        ' Non-zero hits add the label; zero hits (including a failed worker, which returns 0) roll
        ' back instead.
        If iRecordSu <> 0 Then
            AddSearchTree(">" & sTreeStr)
        Else
            RollbackSQLHistory()
        End If
    End Sub


    '================================================================================
    '機能      : ｢詳細｣タブ内ｺﾏﾝﾄﾞ
    '
    '機能説明  : 
    '
    '返り値    : 該当レコード件数
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Function JKNanido(ByRef iNanidoCode() As Integer, ByRef bNot As Boolean) As Integer

        ' The same counting and tree-colour steps as the other JK* workers, with the condition
        ' built from difficulty codes.
        Dim iRecordSu As Integer


        Try

            Call DelFocus()

            Call PlaySound("Click4.wav")

            '▼マウスカーソルをビジー状態にする
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' The codes are already in database numbering when they reach this call.
            Call MakeJokenNanido(iNanidoCode, bNot)

            '絞込み結果件数を抽出
            iRecordSu = GetRecords(dgResult)

            Call ShowRecords()

            If iRecordSu = 0 Then
                Call MessageBox.Show("該当するデータが１件もありません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                '検索毎の結果件数保持配列の要素を1つ増やす
                pb_iSearchTreeIndex = pb_iSearchTreeIndex + 1
            End If

            Call SetColorSearchTree(pb_iSearchTreeIndex)

            '▼マウスカーソルを元に戻す
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' On an exception this line is skipped, and the result stays at the Integer default of
            ' 0.
            JKNanido = iRecordSu
        Catch ex As Exception

            Me.Cursor = System.Windows.Forms.Cursors.Default
            Call MessageBox.Show("(JKNanido)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")

        End Try
    End Function


    '================================================================================
    '機能      : btnTiiki_Click(ｲﾍﾞﾝﾄ)  ｢詳細｣タブ<<地域>>ボタン押下処理
    '
    '機能説明  : 
    '
    '返り値    :
    '
    '機能種別  : 
    '
    '備考      : frmMain.frm
    '================================================================================
    Private Sub btnTiiki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTiiki.Click
        ' The region combo must be non-empty for anything to happen. The prefecture combo decides
        ' how narrow the search is.
        Dim iRecordSu As Integer

        If cmbJKchiiki.Text <> "" Then
            '----------------------------------
            '★既に同じ意味の検索がされているか
            '----------------------------------
            If cmbJKTodoufuken.Text = "" Then
                ' With no prefecture chosen, the whole region is searched and the region name
                ' alone is the tree label.
                If IsExistSearchTree(">" & cmbJKchiiki.Text) = True Then
                    Exit Sub
                End If

                ' True makes GetPrefCode match every prefecture of the region.
                iRecordSu = JKChiiki(True)
                If iRecordSu <> 0 Then
                    AddSearchTree(">" & cmbJKchiiki.Text)
                Else
                    RollbackSQLHistory()

                End If
            Else
                ' With a prefecture chosen, only the prefecture name is used as the tree label and
                ' for the duplicate check.
                If IsExistSearchTree(">" & cmbJKTodoufuken.Text) = True Then
                    Exit Sub
                End If

                ' False makes GetPrefCode match only the chosen prefecture within the chosen
                ' region.
                iRecordSu = JKChiiki(False)
                If iRecordSu <> 0 Then
                    AddSearchTree(">" & cmbJKTodoufuken.Text)
                Else
                    RollbackSQLHistory()

                End If
            End If
        End If
    End Sub


    '================================================================================
    '機能      : ｢詳細｣タブ内ｺﾏﾝﾄﾞ
    '
    '機能説明  : 
    '
    '返り値    : 該当レコード件数
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Function JKChiiki(ByVal bFlag As Boolean) As Integer

        ' Narrows by area in two steps. The prefecture codes are queried from PrefIndex first,
        ' using the current combo texts, and then passed as a table to MakeJokenChiiki.
        Dim iRecordSu As Integer

        Try

            Call DelFocus()

            Call PlaySound("Click4.wav")

            '▼マウスカーソルをビジー状態にする
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' dt is Nothing if the prefecture-code query fails, because GetDataTable reports the
            ' error itself and returns Nothing.
            Dim dt As DataTable

            'まず都道府県コードを抽出
            dt = GetDataTable(GetPrefCode(bFlag))

            '都道府県で絞込み用コードテーブルを作成
            Call MakeJokenChiiki(dt, bFlag)

            '絞込み結果件数を抽出
            iRecordSu = GetRecords(dgResult)

            ' The grid is refreshed whether or not the count is zero.
            Call ShowRecords()

            If iRecordSu = 0 Then
                Call MessageBox.Show("該当するデータが１件もありません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                '検索毎の結果件数保持配列の要素を1つ増やす
                pb_iSearchTreeIndex = pb_iSearchTreeIndex + 1
            End If

            Call SetColorSearchTree(pb_iSearchTreeIndex)

            '▼マウスカーソルを元に戻す
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' On an exception this line is skipped, and the result stays at the Integer default of
            ' 0.
            JKChiiki = iRecordSu
        Catch ex As Exception

            Me.Cursor = System.Windows.Forms.Cursors.Default
            Call MessageBox.Show("(JKChiiki)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")

        End Try
    End Function


    '================================================================================
    '機能      : btnJKJan_Click(ｲﾍﾞﾝﾄ)  ｢詳細｣タブ<<1月>>ボタン押下処理
    '
    '機能説明  : 
    '
    '返り値    :
    '
    '機能種別  : 
    '
    '備考      : frmMain.frm
    '================================================================================
    Private Sub btnJKJan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKJan.Click

        ' The fixed label text is both the tree entry and the duplicate-check key for the January
        ' search. The number passed to JKNittei is 1.
        Dim sGakkou As String = "１月試験"
        Dim iRecordSu As Integer

        '----------------------------------
        '既に同じ意味の検索がされているか
        '----------------------------------
        If IsExistSearchTree(">" & sGakkou) = True Then
            Exit Sub
        End If

        '月で絞込み
        iRecordSu = JKNittei(1)
        If iRecordSu <> 0 Then
            AddSearchTree(">" & sGakkou)
        Else
            RollbackSQLHistory()
        End If

    End Sub


    '================================================================================
    '機能      : btnJKFeb_Click(ｲﾍﾞﾝﾄ)  ｢詳細｣タブ<<2月>>ボタン押下処理
    '
    '機能説明  : 
    '
    '返り値    :
    '
    '機能種別  : 
    '
    '備考      : frmMain.frm
    '================================================================================
    Private Sub btnJKFeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKFeb.Click

        ' The same flow as the January button, with its own fixed label and month number 2.
        Dim sGakkou As String = "２月試験"
        Dim iRecordSu As Integer

        '----------------------------------
        '★既に同じ意味の検索がされているか
        '----------------------------------
        If IsExistSearchTree(">" & sGakkou) = True Then
            Exit Sub
        End If

        '月で絞込み
        iRecordSu = JKNittei(2)
        If iRecordSu <> 0 Then
            AddSearchTree(">" & sGakkou)
        Else
            RollbackSQLHistory()
        End If

    End Sub


    '================================================================================
    '機能      : btnJKMar_Click(ｲﾍﾞﾝﾄ)  ｢詳細｣タブ<<3月>>ボタン押下処理
    '
    '機能説明  : 
    '
    '返り値    :
    '
    '機能種別  : 
    '
    '備考      : frmMain.frm
    '================================================================================
    Private Sub btnJKMar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKMar.Click

        ' The same flow as the January button, with its own fixed label and month number 3.
        Dim sGakkou As String = "３月試験"
        Dim iRecordSu As Integer

        '----------------------------------
        '★既に同じ意味の検索がされているか
        '----------------------------------
        If IsExistSearchTree(">" & sGakkou) = True Then
            Exit Sub
        End If

        '月で絞込み
        iRecordSu = JKNittei(3)
        If iRecordSu <> 0 Then
            AddSearchTree(">" & sGakkou)
        Else
            RollbackSQLHistory()
        End If

    End Sub



    '================================================================================
    '機能      : ｢詳細｣タブ内ｺﾏﾝﾄﾞ
    '
    '機能説明  : 
    '
    '返り値    : 該当レコード件数
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Function JKNittei(ByVal iNittei As Integer) As Integer

        ' The month number is passed through unchanged to MakeJokenNittei.
        Dim iRecordSu As Integer


        ' The same DelFocus, sound, wait cursor, count, show and tree-colour sequence as the other
        ' JK* workers.
        Try

            Call DelFocus()

            Call PlaySound("Click4.wav")

            '▼マウスカーソルをビジー状態にする
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Call MakeJokenNittei(iNittei)

            '絞込み結果件数を抽出
            iRecordSu = GetRecords(dgResult)

            Call ShowRecords()

            If iRecordSu = 0 Then
                Call MessageBox.Show("該当するデータが１件もありません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                '検索毎の結果件数保持配列の要素を1つ増やす
                pb_iSearchTreeIndex = pb_iSearchTreeIndex + 1
            End If

            Call SetColorSearchTree(pb_iSearchTreeIndex)

            '▼マウスカーソルを元に戻す
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' On an exception this line is skipped, and the result stays at the Integer default of
            ' 0.
            JKNittei = iRecordSu
        Catch ex As Exception

            Me.Cursor = System.Windows.Forms.Cursors.Default
            Call MessageBox.Show("(JKNittei)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")

        End Try
    End Function



    '================================================================================
    '機能      : ｢Ａ方式/Ａ日程｣クリック処理
    '
    '機能説明  : 
    '
    '返り値    :
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Sub btnJK_A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJK_A.Click

        ' The label is the duplicate-check key and tree text. The search itself gets only the
        ' single letter "A".
        Dim sKeyStr As String = "Ａ方式/Ａ日程"
        Dim iRecordSu As Integer

        '----------------------------------
        '★既に同じ意味の検索がされているか
        '----------------------------------
        If IsExistSearchTree(">" & sKeyStr) = True Then
            Exit Sub
        End If

        '方式で絞込み
        iRecordSu = JKHoushiki("A")
        If iRecordSu <> 0 Then
            AddSearchTree(">" & sKeyStr)
        Else
            RollbackSQLHistory()
        End If
    End Sub


    '================================================================================
    '機能      : ｢詳細｣タブ内ｺﾏﾝﾄﾞ
    '
    '機能説明  : 
    '
    '返り値    : 該当レコード件数
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Function JKHoushiki(ByVal sHoushiki As String) As Integer

        ' The letter passed in ("A", "B" or "C" from the three buttons) goes straight to
        ' MakeJokenHoushiki.
        Dim iRecordSu As Integer


        ' The same sequence as the other JK* workers, with pb_iSearchTreeIndex advanced only on a
        ' non-empty result.
        Try

            Call DelFocus()

            Call PlaySound("Click4.wav")

            '▼マウスカーソルをビジー状態にする
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Call MakeJokenHoushiki(sHoushiki)

            '絞込み結果件数を抽出
            iRecordSu = GetRecords(dgResult)

            Call ShowRecords()

            If iRecordSu = 0 Then
                Call MessageBox.Show("該当するデータが１件もありません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                '検索毎の結果件数保持配列の要素を1つ増やす
                pb_iSearchTreeIndex = pb_iSearchTreeIndex + 1
            End If

            Call SetColorSearchTree(pb_iSearchTreeIndex)

            '▼マウスカーソルを元に戻す
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' On an exception this line is skipped, and the result stays at the Integer default of
            ' 0.
            JKHoushiki = iRecordSu
        Catch ex As Exception

            Me.Cursor = System.Windows.Forms.Cursors.Default
            Call MessageBox.Show("(JKHoushiki)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")

        End Try
    End Function



    '================================================================================
    '機能      : btnJK_B_Click(ｲﾍﾞﾝﾄ)  ｢詳細｣タブ<<Ｂ方式/Ｂ日程>>ボタン押下処理
    '
    '機能説明  : 
    '
    '返り値    :
    '
    '機能種別  : 
    '
    '備考      : frmMain.frm
    '================================================================================
    Private Sub btnJK_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJK_B.Click

        ' The same flow as the A button, with letter "B" and its own label.
        Dim sKeyStr As String = "Ｂ方式/Ｂ日程"
        Dim iRecordSu As Integer

        '----------------------------------
        '既に同じ意味の検索がされているか
        '----------------------------------
        If IsExistSearchTree(">" & sKeyStr) = True Then
            Exit Sub
        End If

        '方式で絞込み
        iRecordSu = JKHoushiki("B")
        If iRecordSu <> 0 Then
            AddSearchTree(">" & sKeyStr)
        Else
            RollbackSQLHistory()
        End If
    End Sub



    '================================================================================
    '機能      : ｢Ｃ方式/Ｃ日程｣クリック処理
    '
    '機能説明  : 
    '
    '返り値    :
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Sub btnJK_C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJK_C.Click

        ' The same flow as the A button, with letter "C" and its own label.
        Dim sKeyStr As String = "Ｃ方式/Ｃ日程"
        Dim iRecordSu As Integer

        '----------------------------------
        '★既に同じ意味の検索がされているか
        '----------------------------------
        If IsExistSearchTree(">" & sKeyStr) = True Then
            Exit Sub
        End If

        '方式で絞込み
        iRecordSu = JKHoushiki("C")
        If iRecordSu <> 0 Then
            AddSearchTree(">" & sKeyStr)
        Else
            RollbackSQLHistory()
        End If
    End Sub



    '================================================================================
    '機能      : ｢詳細｣タブ内ｺﾏﾝﾄﾞ
    '
    '機能説明  : 
    '
    '返り値    : 該当レコード件数
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Function JKTerm(ByVal iTerm As Integer) As Integer

        ' Called with 1 by the first-term button and 2 by the second-term button. The number is
        ' passed unchanged to MakeJokenTerm.
        Dim iRecordSu As Integer


        ' The same sequence as the other JK* workers, with the count returned for the caller's
        ' add-or-rollback decision.
        Try

            Call DelFocus()

            Call PlaySound("Click4.wav")

            '▼マウスカーソルをビジー状態にする
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Call MakeJokenTerm(iTerm)

            '絞込み結果件数を抽出
            iRecordSu = GetRecords(dgResult)

            Call ShowRecords()

            If iRecordSu = 0 Then
                Call MessageBox.Show("該当するデータが１件もありません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                '検索毎の結果件数保持配列の要素を1つ増やす
                pb_iSearchTreeIndex = pb_iSearchTreeIndex + 1
            End If

            Call SetColorSearchTree(pb_iSearchTreeIndex)

            '▼マウスカーソルを元に戻す
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' On an exception this line is skipped, and the result stays at the Integer default of
            ' 0.
            JKTerm = iRecordSu
        Catch ex As Exception

            Me.Cursor = System.Windows.Forms.Cursors.Default
            Call MessageBox.Show("(JKTerm)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")

        End Try
    End Function



    '================================================================================
    '機能      : btnJKZenki_Click(ｲﾍﾞﾝﾄ)  ｢詳細｣タブ<<前期/Ⅰ期>>ボタン押下処理
    '
    '機能説明  : 
    '
    '返り値    :
    '
    '機能種別  : 
    '
    '備考      : frmMain.frm
    '================================================================================
    Private Sub btnJKZenki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKZenki.Click

        ' The fixed label is the tree entry for term 1.
        Dim sKeyStr As String = "前期/Ⅰ期/1次"
        Dim iRecordSu As Integer

        '----------------------------------
        '既に同じ意味の検索がされているか
        '----------------------------------
        If IsExistSearchTree(">" & sKeyStr) = True Then
            Exit Sub
        End If

        '絞込み
        iRecordSu = JKTerm(1)
        If iRecordSu <> 0 Then
            AddSearchTree(">" & sKeyStr)
        Else
            RollbackSQLHistory()
        End If

    End Sub


    '================================================================================
    '機能      : btnJKKouki_Click(ｲﾍﾞﾝﾄ)  ｢詳細｣タブ<<後期/Ⅱ期>>ボタン押下処理
    '
    '機能説明  : 
    '
    '返り値    :
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Sub btnJKKouki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKKouki.Click

        ' The fixed label is the tree entry for term 2.
        Dim sKeyStr As String = "後期/Ⅱ期/2次"
        Dim iRecordSu As Integer

        '-------------------------------------------
        '既に同じ意味の検索がされているか
        '-------------------------------------------
        If IsExistSearchTree(">" & sKeyStr) = True Then
            Exit Sub
        End If

        '絞込み
        iRecordSu = JKTerm(2)
        If iRecordSu <> 0 Then
            AddSearchTree(">" & sKeyStr)
        Else
            RollbackSQLHistory()
        End If

    End Sub



    '================================================================================
    '機能      : ｺﾝﾎﾞﾎﾞｯｸｽに音が入るようにｿｰﾄして取得
    '
    '機能説明  : 
    '
    '返り値    :
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Sub SetCmbWord(ByVal sSql As String, ByVal cmbName As Object)

        ' Fills any list control from the first column of a query's rows. cmbName is Object and
        ' late-bound (Option Strict Off), so both combo boxes and the category list box are passed
        ' in.
        Dim dr As DataRow
        Dim ds As DataSet
        Dim dt As DataTable
        Dim iCount As Integer

        Dim i As Integer
        ' The connection string comes from CreateDBConnStr on each call, so every fill uses a
        ' fresh connection object.
        Dim oleDbConn As New System.Data.OleDb.OleDbConnection

        '新しいデータセットにテーブルを登録
        ds = New DataSet("DS_RESULT")

        ' The adapter's Fill opens the connection itself if it is closed. The query runs before
        ' the list is cleared, so a failing query leaves the previous items in place.
        Try
            'データベースﾊﾟｽ設定
            oleDbConn.ConnectionString = CreateDBConnStr()

            'データベースへ接続
            Dim OleDbDataAdapter1 As New System.Data.OleDb.OleDbDataAdapter(sSql, oleDbConn)

            'レコード読み込み
            OleDbDataAdapter1.Fill(ds, "t_CmbWord")
            dt = ds.Tables("t_CmbWord")

            iCount = dt.Rows.Count

            ' A failure while blanking the text is ignored so that the clear and refill below
            ' still happen.
            Try
                cmbName.text = ""
            Catch ex As Exception

            End Try

            'コンボボックスのリストを一旦クリアする
            cmbName.Items.Clear()

            ' Zero rows leave the list empty, with no message.
            If iCount > 0 Then
                For i = 0 To iCount - 1
                    dr = dt.Rows(i)
                    ' Only column 0 of each row is added, so every query passed in must put the
                    ' display value first.
                    cmbName.Items.Add(dr(0))

                Next i
            End If

            oleDbConn.Close()
        Catch ex As Exception

            ' Errors whose description contains DB_SEC_E_AUTH_FAILED are swallowed with no
            ' message. Every other error is shown.
            If InStr(Err.Description, "DB_SEC_E_AUTH_FAILED") <> 0 Then

            Else
                Call MessageBox.Show("(SetCmbWord)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
            End If

        End Try
    End Sub



    '================================================================================
    '機能      : 系統を取得
    '
    '機能説明  : 
    '
    '返り値    : 
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Sub SetKeitouWord()

        ' Fills the system combo once per distinct KeitouName.
        Dim sSql As String

        ' GROUP BY gives one row per name, and ORDER BY MAX(KeitouCode) orders the names by the
        ' highest code in each group. Names sharing codes 3 and 7 sort as 7.
        sSql = "SELECT KeitouName "
        sSql = sSql & "FROM KeitouIndex "
        sSql = sSql & "GROUP BY KeitouName "
        sSql = sSql & "ORDER BY MAX(KeitouCode)"

        Call SetCmbWord(sSql, cmbJKKeitou)

    End Sub

    '================================================================================
    '機能      : 系統コンボボックスクリック時の処理
    '
    '機能説明  : 分野コンボボックスに正しい値を設定する
    '
    '返り値    : 
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Sub cmbJKKeitou_SelectedIndexChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles cmbJKKeitou.SelectedIndexChanged
        ' Refills the field combo for the chosen system and then blanks its text, so a field from
        ' the previous system cannot remain shown.
        Dim sSql As String

        '分野リストを作成する
        sSql = "SELECT BunyaName "
        sSql = sSql & "FROM KeitouIndex "
        ' Single quotes in the selected text are doubled so they stay literal inside the SQL
        ' string.
        sSql &= "WHERE KeitouName = '" & Replace(cmbJKKeitou.Text, "'", "''") & "'"
        ' Rows whose field name equals the system name are left out of the field list.
        sSql &= "  AND BunyaName <> '" & Replace(cmbJKKeitou.Text, "'", "''") & "'"
        sSql &= " ORDER BY KeitouCode"

        Call SetCmbWord(sSql, cmbJKBunya)
        cmbJKBunya.Text = ""

    End Sub

    ''' <summary>
    ''' Runs a query into a fresh DataSet and returns its table. On failure it shows the error and
    ''' returns Nothing, so callers receive Nothing instead of an exception.
    ''' </summary>
    Private Function GetDataTable(ByVal sSql As String) As System.Data.DataTable
        Dim oleDbConn As New System.Data.OleDb.OleDbConnection
        Dim ds As DataSet
        Dim dt As DataTable

        '新しいデータセットにテーブルを登録
        ds = New System.Data.DataSet("DS_RESULT")
        dt = Nothing
        Try
            'データベースﾊﾟｽ設定
            oleDbConn.ConnectionString = CreateDBConnStr()
            'データベースへ接続
            Dim OleDbDataAdapter1 As New System.Data.OleDb.OleDbDataAdapter(sSql, oleDbConn)
            'レコード読み込み
            OleDbDataAdapter1.Fill(ds, "t_DataSet")
            dt = ds.Tables("t_DataSet")
            oleDbConn.Close()
        Catch ex As Exception
            Call MessageBox.Show("(GetDataTable)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Builds, but does not run, SQL for KeitouCode. True matches every row of the chosen system;
    ''' False also requires the chosen field. Both read the current combo texts.
    ''' </summary>
    Private Function GetKeitouCode(ByVal bFlag As Boolean) As String
        Dim sSql As String

        sSql = "SELECT KeitouCode "
        sSql &= "FROM KeitouIndex "
        If bFlag = True Then
            '大学選択時、まず系統コードを抽出
            sSql &= "WHERE KeitouName = '" & Replace(cmbJKKeitou.Text, "'", "''") & "'"
        Else
            '系統選択時。まず系統コードを抽出
            sSql &= "WHERE KeitouName = '" & Replace(cmbJKKeitou.Text, "'", "''") & "'"

            ' Only the False branch adds this field filter.
            sSql &= " AND BunyaName = '" & Replace(cmbJKBunya.Text, "'", "''") & "'"
        End If
        sSql &= " ORDER BY KeitouCode"

        ' The returned string is meant for GetDataTable, like the other Get*Code builders.
        GetKeitouCode = sSql
    End Function




    '================================================================================
    '機能      : 行を取得
    '
    '機能説明  : 
    '
    '返り値    : 
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Sub SetGyouWord()

        ' Fills the kana-row combo with each GyouName once, ordered by the highest AiueoCode in
        ' its group.
        Dim sSql As String

        sSql = "SELECT GyouName "
        sSql = sSql & "FROM AiueoIndex "
        sSql = sSql & "GROUP BY GyouName "
        sSql = sSql & "ORDER BY MAX(AiueoCode)"

        Call SetCmbWord(sSql, cmbJKKanaGyou)

    End Sub

    '================================================================================
    '機能      : 行コンボボックスクリック時の処理
    '
    '機能説明  : （かな）コンボボックスに正しい値を設定する
    '
    '返り値    : 
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Sub cmbJKKanaGyou_SelectedIndexChanged(ByVal sender As System.Object, _
 ByVal e As System.EventArgs) Handles cmbJKKanaGyou.SelectedIndexChanged
        ' Refills the kana combo for the chosen row and blanks its text so a kana from the
        ' previous row is not left showing.
        Dim sSql As String

        '行からかなを設定する
        sSql = "SELECT AiueoName "
        sSql = sSql & "FROM AiueoIndex "
        ' Quotes in the row name are doubled so they stay literal inside the SQL string.
        sSql &= "WHERE GyouName = '" & Replace(cmbJKKanaGyou.Text, "'", "''") & "'"

        sSql &= " ORDER BY AiueoCode"

        Call SetCmbWord(sSql, cmbJKKana)
        cmbJKKana.Text = ""

    End Sub


    ''' <summary>
    ''' Builds, but does not run, SQL for AiueoCode. True matches the whole chosen row; False also
    ''' requires the chosen kana. An empty kana text under False gives a filter that compares
    ''' against an empty string.
    ''' </summary>
    Private Function GetAiueoCode(ByVal bFlag As Boolean) As String

        Dim sSql As String


        sSql = "SELECT AiueoCode "

        sSql = sSql & "FROM AiueoIndex "

        If bFlag = True Then
            '大学選択時、まず行コードを抽出
            sSql = sSql & "WHERE GyouName = '" & Replace(cmbJKKanaGyou.Text, "'", "''") & "'"
        Else
            '系統選択時。まず行コードを抽出
            sSql = sSql & "WHERE GyouName = '" & Replace(cmbJKKanaGyou.Text, "'", "''") & "'"

            ' Only the False branch narrows to the single kana.
            sSql = sSql & " AND AiueoName = '" & Replace(cmbJKKana.Text, "'", "''") & "'"
        End If

        sSql = sSql & " ORDER BY AiueoCode"

        GetAiueoCode = sSql
    End Function


    '================================================================================
    '機能      : 地域を取得
    '
    '機能説明  : 
    '
    '返り値    : 
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Sub SetChiikiWord()

        ' Fills the region combo with each AreaName once, leaving out rows with PrefCode 99,
        ' ordered by the highest PrefCode in each area.
        Dim sSql As String

        sSql = "SELECT AreaName "
        sSql = sSql & "FROM PrefIndex "
        sSql = sSql & "WHERE PrefCode<>99 "
        sSql = sSql & "GROUP BY AreaName "
        sSql = sSql & "ORDER BY MAX(PrefCode)"


        Call SetCmbWord(sSql, cmbJKchiiki)

    End Sub

    '================================================================================
    '機能      : 地域コンボボックスクリック時の処理
    '
    '機能説明  : 都道府県コンボボックスに正しい値を設定する
    '
    '返り値    : 
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Sub cmbJKchiiki_SelectedIndexChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles cmbJKchiiki.SelectedIndexChanged
        ' Refills the prefecture combo for the chosen region, again without PrefCode 99, and
        ' blanks its text. btnTiiki_Click then treats the search as region-wide until a prefecture
        ' is picked.
        Dim sSql As String

        '地域から都道府県を設定する
        sSql = "SELECT PrefName "
        sSql = sSql & "FROM PrefIndex "
        sSql &= "WHERE AreaName = '" & Replace(cmbJKchiiki.Text, "'", "''") & "'"
        ' The PrefCode 99 exclusion matches SetChiikiWord, so the two lists leave out the same
        ' rows.
        sSql &= " AND PrefCode<>99 "

        sSql &= " ORDER BY PrefCode"

        Call SetCmbWord(sSql, cmbJKTodoufuken)
        cmbJKTodoufuken.Text = ""

    End Sub

    '================================================================================
    '機能      : 都道府県コード取得
    '
    '機能説明  : 
    '
    '返り値    : 
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Function GetPrefCode(ByVal bFlag As Boolean) As String

        ' Builds, but does not run, SQL for PrefCode. True matches every prefecture of the region;
        ' False adds the chosen prefecture name.
        Dim sSql As String

        sSql = "SELECT PrefCode "
        sSql = sSql & "FROM PrefIndex "
        If bFlag = True Then
            '大学選択時、まず地域コードを抽出
            sSql = sSql & "WHERE AreaName = '" & Replace(cmbJKchiiki.Text, "'", "''") & "'"
        Else
            '都道府県選択時。まず地域コードを抽出
            sSql = sSql & "WHERE AreaName = '" & Replace(cmbJKchiiki.Text, "'", "''") & "'"
            ' Only the False branch narrows to the one prefecture.
            sSql = sSql & " AND PrefName = '" & Replace(cmbJKTodoufuken.Text, "'", "''") & "'"
        End If

        sSql = sSql & " ORDER BY PrefCode"

        ' The string is run by GetDataTable inside JKChiiki.
        GetPrefCode = sSql

    End Function


    '================================================================================
    '機能      : rdoKamoku_1_CheckedChanged(ｲﾍﾞﾝﾄ)  科目選択ラジオボタン操作処理
    '
    '機能説明  : 国語
    '
    '返り値    : 
    '
    '機能種別  : 
    '
    '備考      : frmMainDBSearch.frm
    '================================================================================
    Private Sub rdoKamoku_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoKamoku_1.CheckedChanged

        ' CheckedChanged fires both for the button being unchecked and for the one being checked.
        ' Switching subjects therefore reloads the category lists twice.
        Call SetDaibunruiWord()

    End Sub

    ''' <summary>
    ''' Same reload as the other subject buttons. The query does not depend on which subject is
    ''' chosen.
    ''' </summary>
    Private Sub rdoKamoku_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoKamoku_2.CheckedChanged

        Call SetDaibunruiWord()

    End Sub

    ''' <summary>
    ''' Same reload as the other subject buttons.
    ''' </summary>
    Private Sub rdoKamoku_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoKamoku_3.CheckedChanged

        Call SetDaibunruiWord()

    End Sub

    ''' <summary>
    ''' Same reload as the other subject buttons.
    ''' </summary>
    Private Sub rdoKamoku_4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoKamoku_4.CheckedChanged

        Call SetDaibunruiWord()

    End Sub

    ''' <summary>
    ''' Same reload as the other subject buttons.
    ''' </summary>
    Private Sub rdoKamoku_5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoKamoku_5.CheckedChanged

        Call SetDaibunruiWord()

    End Sub

    ''' <summary>
    ''' Same reload as the other subject buttons.
    ''' </summary>
    Private Sub rdoKamoku_6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoKamoku_6.CheckedChanged

        Call SetDaibunruiWord()

    End Sub

    ''' <summary>
    ''' Same reload as the other subject buttons.
    ''' </summary>
    Private Sub rdoKamoku_7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoKamoku_7.CheckedChanged

        Call SetDaibunruiWord()

    End Sub

    '================================================================================
    '機能      : 大分類を取得
    '
    '機能説明  : 
    '
    '返り値    : 
    '
    '機能種別  : 
    '
    '備考      : 
    '================================================================================
    Private Sub SetDaibunruiWord()

        ' Reloads the top category list from BunruiIndex rows with Lebel=3, ordered by BunruiCode.
        ' The fixed SQL does not use the selected subject.
        Dim sSql As String

        sSql = "SELECT BunruiName2 "
        sSql = sSql & "FROM BunruiIndex "
        sSql = sSql & "WHERE Lebel=3 "
        sSql = sSql & "ORDER BY BunruiCode"

        ' The middle and lower category lists are emptied first, so none of their items are left
        ' over from an earlier selection.
        lboxJKCyubunrui.Items.Clear()
        lboxJKSyoubunrui.Items.Clear()

        ' All three lists are re-enabled whenever the top list is reloaded.
        lboxJKDaibunrui.Enabled = True
        lboxJKCyubunrui.Enabled = True
        lboxJKSyoubunrui.Enabled = True

        ' A ListBox is passed to SetCmbWord. Late binding lets the same Items.Clear and Items.Add
        ' calls work on it.
        Call SetCmbWord(sSql, lboxJKDaibunrui)

    End Sub

    '================================================================================
    '機能      : 印刷中に操作できないようにメニュー、マウスクリック、ツールボタンをロック
    '機能説明  : 
    '返り値    : 
    '機能種別  : 
    '備考      : 
    '================================================================================
    Private Sub EnabledFormControl(ByVal bEnabled As Boolean)
        ' Pending window messages are processed before the controls change state, so clicks
        ' already queued are handled first.
        Call Application.DoEvents()
        'メニュー
        Me.MenuFile.Enabled = bEnabled
        Me.MenuView.Enabled = bEnabled
        Me.MenuTool.Enabled = bEnabled
        Me.MenuHelp.Enabled = bEnabled

        '検索ボックス
        Me.cboFreeWord.Enabled = bEnabled
        Me.btnGo.Enabled = bEnabled

        '検索対象指定、一覧並べ順指定
        Me.gboxKensakuTaisyou.Enabled = bEnabled
        Me.gboxListJunjo.Enabled = bEnabled

        '検索条件タブコントロールと、左に並ぶ検索ツリー全体(一旦、タブコントロールごとenableをいじるとマウスクリックカーソルが出なかった)
        Me.TabCtrKensakuJoken.Enabled = bEnabled
        Me.tvHistory.Enabled = bEnabled
        Me.grdSearchTree.Enabled = bEnabled

        'タブ
        Me.btnJKBack.Enabled = bEnabled
        Me.btnJKBack2.Enabled = bEnabled
        Me.btnJKForward.Enabled = bEnabled
        Me.btnClearJoken.Enabled = bEnabled
        Me.btnClearJoken2.Enabled = bEnabled

        '検索結果一覧
        Me.dgResult.Enabled = bEnabled

        ' Result-list paging and check buttons follow the same flag as the grid.
        Me.btnPutTray.Enabled = bEnabled
        Me.btnAllChecked.Enabled = bEnabled
        Me.btnAllUnChecked.Enabled = bEnabled
        Me.btnMoveFirst.Enabled = bEnabled
        Me.btnMovePre.Enabled = bEnabled
        Me.btnNext.Enabled = bEnabled
        Me.btnLast.Enabled = bEnabled


        Me.dgWel.Enabled = bEnabled
        ' ウェルカムの順序入れ替えボタン
        Me.btnUp.Enabled = bEnabled
        Me.btnDown.Enabled = bEnabled
        Me.btnMakeTest.Enabled = bEnabled
        Me.btnClearAll.Enabled = bEnabled

        Me.btnPreviewControl.Enabled = bEnabled

        ' The same variable is reused for each image button. Index 1 of the matching image list is
        ' shown when enabled and index 0 when disabled, so each list needs at least two images.
        Dim s As Button

        s = btnListenSound
        If bEnabled = True Then
            s.BackgroundImage = Me.imgListenSound.Images(1)
        Else
            s.BackgroundImage = Me.imgListenSound.Images(0)
        End If
        s.Enabled = bEnabled
        s = Nothing

        ' Same enabled/disabled image swap as above, for the PDF button.
        s = btnDispPDF
        If bEnabled = True Then
            s.BackgroundImage = Me.imgShowPDF.Images(1)
        Else
            s.BackgroundImage = Me.imgShowPDF.Images(0)
        End If
        s.Enabled = bEnabled
        s = Nothing

        ' Same swap, for the text button.
        s = btnDispText
        If bEnabled = True Then
            s.BackgroundImage = Me.imgShowText.Images(1)

        Else
            s.BackgroundImage = Me.imgShowText.Images(0)
        End If
        s.Enabled = bEnabled
        s = Nothing

        ' Same swap, for the first of the three Wp buttons.
        s = Me.btnDispWpAppAll
        If bEnabled = True Then
            s.BackgroundImage = Me.imgShowWpAppAll.Images(1)
        Else
            s.BackgroundImage = Me.imgShowWpAppAll.Images(0)
        End If
        s.Enabled = bEnabled
        s = Nothing

        ' Same swap, for the second Wp button.
        s = Me.btnDispWpApp
        If bEnabled = True Then
            s.BackgroundImage = Me.imgShowWpApp.Images(1)
        Else
            s.BackgroundImage = Me.imgShowWpApp.Images(0)
        End If
        s.Enabled = bEnabled
        s = Nothing

        ' Same swap, for the third Wp button.
        s = Me.btnDispWpAppAns
        If bEnabled = True Then
            s.BackgroundImage = Me.imgShowWpAppAns.Images(1)
        Else
            s.BackgroundImage = Me.imgShowWpAppAns.Images(0)
        End If
        s.Enabled = bEnabled
        s = Nothing


        'タブページ下の簡易表示
        Me.rtxtKaniHyouji.Enabled = bEnabled

        ' Messages are processed again so the new enabled states and button images are painted
        ' before the caller goes on.
        Call Application.DoEvents()

    End Sub
End Class
