Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Module mdlCommon
    '********************************************************************************
    '機能      :共用変数の宣言
    '
    '返り値     :無し
    '
    '機能説明   :
    '
    '備考      :
    '
    '********************************************************************************

    '********************************************************************************
    '機能      :ユーザ分類と文言からSQL絞込み条件を追加する
    '
    '返り値     :無し
    '
    '機能説明   :ユーザ分類からSQL絞込み条件を追加する
    '
    '備考      :
    '
    '********************************************************************************
    Public Sub MakeJokenBunrui(ByRef sCode() As String, ByRef iCase As Integer, ByRef bNot As Boolean)
        ' Appends one category filter built from the elements of sCode to the shared
        ' pb_sSQLstringWhere, joined to any existing conditions with AND, and then calls
        ' MakeBaseSQL. The codes are spliced into the SQL unquoted, so they are compared as
        ' numbers against the eight MainIndex columns Bunrui1 to Bunrui8. A record matches when
        ' any non-null column fits.
        If pb_sSQLstringWhere <> "" Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & " AND "
        End If

        ' iKeta1 and iKeta2 give how many leading digits identify a major and a middle category. A
        ' code ending in "000" (major) or "00" (middle) is treated as a whole group and matched by
        ' prefix instead of exactly.
        Dim iKeta1 As Integer = 1
        Dim iKeta2 As Integer = 2
        Dim i As Integer
        Dim sSelect_Daibunrui As String = "000"
        Dim sSelect_Chubunrui As String = "00"

        ' With bNot the filter that follows is negated, so records in the given categories are
        ' excluded. Each code's clause is a parenthesised group, and several codes are wrapped
        ' together below, so NOT applies to the complete filter.
        If bNot Then pb_sSQLstringWhere = pb_sSQLstringWhere & " NOT"

        ' The per-code clauses get one extra pair of parentheses only when the array holds more
        ' than one element. This keeps the OR between them inside the NOT and inside the AND added
        ' above; the matching close is appended after the loop.
        If (UBound(sCode) > 0) Then pb_sSQLstringWhere = pb_sSQLstringWhere & "("

        For i = LBound(sCode) To UBound(sCode)
            Select Case iCase
                Case 1  '大分類
                    ' Example: "2000" ends in "000", so it becomes LEFT(MainIndex.BunruiN,1)=2 for
                    ' each of the eight columns, which matches every code beginning with 2. AND
                    ' binds tighter than OR, so each NOT ISNULL test pairs with its own column's
                    ' comparison.
                    If (CStr(Right(sCode(i), 4 - iKeta1)) = sSelect_Daibunrui) Then
                        pb_sSQLstringWhere = pb_sSQLstringWhere & "((NOT ISNULL(MainIndex.Bunrui1))AND LEFT(MainIndex.Bunrui1," & iKeta1 & ")=" & Left(sCode(i), iKeta1)
                        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui2))AND LEFT(MainIndex.Bunrui2," & iKeta1 & ")=" & Left(sCode(i), iKeta1)
                        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui3))AND LEFT(MainIndex.Bunrui3," & iKeta1 & ")=" & Left(sCode(i), iKeta1)
                        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui4))AND LEFT(MainIndex.Bunrui4," & iKeta1 & ")=" & Left(sCode(i), iKeta1)
                        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui5))AND LEFT(MainIndex.Bunrui5," & iKeta1 & ")=" & Left(sCode(i), iKeta1)
                        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui6))AND LEFT(MainIndex.Bunrui6," & iKeta1 & ")=" & Left(sCode(i), iKeta1)
                        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui7))AND LEFT(MainIndex.Bunrui7," & iKeta1 & ")=" & Left(sCode(i), iKeta1)
                        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui8))AND LEFT(MainIndex.Bunrui8," & iKeta1 & ")=" & Left(sCode(i), iKeta1) & ")"
                    Else
                        ' A code given at major level that does not end in "000" is matched
                        ' exactly against all eight columns.
                        MakeJokenBunrui2(sCode(i))
                    End If
                Case 2  '中分類
                    ' Example: "2300" ends in "00", so it becomes LEFT(MainIndex.BunruiN,2)=23 and
                    ' matches every code starting with 23. "2310" falls through to the exact match
                    ' instead.
                    If CStr(Right(sCode(i), 4 - iKeta2)) = sSelect_Chubunrui Then
                        pb_sSQLstringWhere = pb_sSQLstringWhere & "((NOT ISNULL(MainIndex.Bunrui1))AND LEFT(MainIndex.Bunrui1," & iKeta2 & ")=" & Left(sCode(i), iKeta2)
                        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui2))AND LEFT(MainIndex.Bunrui2," & iKeta2 & ")=" & Left(sCode(i), iKeta2)
                        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui3))AND LEFT(MainIndex.Bunrui3," & iKeta2 & ")=" & Left(sCode(i), iKeta2)
                        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui4))AND LEFT(MainIndex.Bunrui4," & iKeta2 & ")=" & Left(sCode(i), iKeta2)
                        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui5))AND LEFT(MainIndex.Bunrui5," & iKeta2 & ")=" & Left(sCode(i), iKeta2)
                        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui6))AND LEFT(MainIndex.Bunrui6," & iKeta2 & ")=" & Left(sCode(i), iKeta2)
                        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui7))AND LEFT(MainIndex.Bunrui7," & iKeta2 & ")=" & Left(sCode(i), iKeta2)
                        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui8))AND LEFT(MainIndex.Bunrui8," & iKeta2 & ")=" & Left(sCode(i), iKeta2) & ")"
                    Else
                        MakeJokenBunrui2(sCode(i))
                    End If
                Case 3  '小分類
                    ' Minor categories are always matched by the whole code.
                    MakeJokenBunrui2(sCode(i))
            End Select
            ' Clauses for successive codes are joined with OR without spaces. This parses because
            ' each clause begins and ends with a parenthesis.
            If (i < UBound(sCode)) Then
                pb_sSQLstringWhere = pb_sSQLstringWhere & "OR"
            End If
        Next i

        If UBound(sCode) > 0 Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & ")"
        End If

        ' Called only after the WHERE fragment is complete, so it sees the new condition.
        MakeBaseSQL()
    End Sub

    '********************************************************************************
    '機能      :ユーザ分類の大中小分類抽象を元にWHERE条件を作る
    '
    '返り値     :なし
    '
    '機能説明   :
    '
    '備考      :
    '********************************************************************************
    Private Sub MakeJokenBunrui2(ByRef sCode As String)

        'オリジナル大・中・小分類(MainIndex)
        pb_sSQLstringWhere = pb_sSQLstringWhere & "((NOT ISNULL(MainIndex.Bunrui1))AND MainIndex.Bunrui1=" & sCode
        ' Each line ORs in an exact comparison with one of the eight columns. The group opens with
        ' "((" on the line above and closes with the ")" on the last line, so callers can join
        ' these groups with OR or put NOT in front.
        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui2))AND MainIndex.Bunrui2=" & sCode
        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui3))AND MainIndex.Bunrui3=" & sCode
        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui4))AND MainIndex.Bunrui4=" & sCode
        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui5))AND MainIndex.Bunrui5=" & sCode
        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui6))AND MainIndex.Bunrui6=" & sCode
        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui7))AND MainIndex.Bunrui7=" & sCode
        pb_sSQLstringWhere = pb_sSQLstringWhere & " OR(NOT ISNULL(MainIndex.Bunrui8))AND MainIndex.Bunrui8=" & sCode & ")"

    End Sub

    '********************************************************************************
    '機能      :指定された各種文言を絞り込み条件に追加する
    '
    '返り値     :無し
    '
    '機能説明   :
    '
    '備考      :
    '
    '********************************************************************************
    Public Sub MakeJokenWord(ByVal iCase As Integer, ByVal sFreeWord As String)
        'ANDをつける
        If pb_sSQLstringWhere <> "" Then
            ' Appends one free-text LIKE condition, chosen by iCase, to pb_sSQLstringWhere after
            ' escaping the word, and then calls MakeBaseSQL. An existing condition is kept and
            ' joined with AND, so successive searches narrow the result.
            pb_sSQLstringWhere = pb_sSQLstringWhere & " AND "
        End If

        'ダブルクオーテーションがあればはずす
        Dim bStr As Boolean
        ' A term wrapped in double quotes has them stripped and sets bStr, which case 3 uses to
        ' search the term as one phrase. A lone quote character is not stripped, because the
        ' length must exceed 1. Next the apostrophe is changed to a full-width one, so the term
        ' cannot end the single-quoted SQL literal.
        If (Len(sFreeWord) > 1) And (Chr(34) = Left(sFreeWord, 1)) And (Chr(34) = Right(sFreeWord, 1)) Then
            bStr = True
            sFreeWord = sFreeWord.Substring(1, sFreeWord.Length - 2)
        Else
            bStr = False
        End If

        'Replace関数で変換できない文字を規定の文字に置き換える
        sFreeWord = Replace(sFreeWord, "'", "’", 1, -1, 1)

        '[と]についての考慮
        If 0 < InStr(sFreeWord, "[", CompareMethod.Text) Then
            ' Wildcard characters are made literal by enclosing each one in brackets; for example,
            ' "a*b" becomes "a[*]b". The "[" replacement must run first, because the later steps
            ' insert "[" characters of their own that would otherwise be escaped again. Both the
            ' "* ? #" and the "% _" wildcard sets are escaped.
            sFreeWord = Replace(sFreeWord, "[", "[[]", 1, -1, 1)
        End If
        If 0 < InStr(sFreeWord, "*", CompareMethod.Text) Then
            sFreeWord = Replace(sFreeWord, "*", "[*]", 1, -1, 1)
        End If
        If 0 < InStr(sFreeWord, "?", CompareMethod.Text) Then
            sFreeWord = Replace(sFreeWord, "?", "[?]", 1, -1, 1)
        End If
        If 0 < InStr(sFreeWord, "#", CompareMethod.Text) Then
            sFreeWord = Replace(sFreeWord, "#", "[#]", 1, -1, 1)
        End If
        If 0 < InStr(sFreeWord, "-", CompareMethod.Text) Then
            sFreeWord = Replace(sFreeWord, "-", "[-]", 1, -1, 1)
        End If
        If 0 < InStr(sFreeWord, "%", CompareMethod.Text) Then
            sFreeWord = Replace(sFreeWord, "%", "[%]", 1, -1, 1)
        End If
        If 0 < InStr(sFreeWord, "_", CompareMethod.Text) Then
            sFreeWord = Replace(sFreeWord, "_", "[_]", 1, -1, 1)
        End If
        If 0 < InStr(sFreeWord, "^", CompareMethod.Text) Then
            ' The caret is not bracketed; it is swapped for the full-width caret, so the term no
            ' longer contains the original character.
            sFreeWord = Replace(sFreeWord, "^", "＾", 1, -1, 1)
        End If

        Dim iFreewordCnt As Integer
        Dim sFreeWord2() As String
        Select Case iCase
            Case 1  '一般問題文検索（通常項目）
                ' Each case wraps its term in % on both sides, so it matches anywhere inside the
                ' field.
                pb_sSQLstringWhere = pb_sSQLstringWhere & "(MainIndex.MainMemo LIKE '%" & sFreeWord & "%' OR MainIndex.ExtraMemo LIKE '%" & sFreeWord & "%')"
            Case 2  '大学情報検索（通常項目）
                pb_sSQLstringWhere = pb_sSQLstringWhere & "(FileIndex.NyushiInfo LIKE '%" & sFreeWord & "%' OR FileIndex.GakubuInfo LIKE '%" & sFreeWord & "%')"
            Case 3  '試験問題検索（通常項目）
                If bStr Then
                    pb_sSQLstringWhere = pb_sSQLstringWhere & "MainIndex.ExamText LIKE '%" & sFreeWord & "%'"
                Else
                    ' Without quotes the term is split at spaces into at most five pieces, with
                    ' any further spaces staying inside the fifth piece, and every piece must
                    ' occur in ExamText. Example: "a b c" gives (MainIndex.ExamText LIKE '%a%' AND
                    ' MainIndex.ExamText LIKE '%b%' AND MainIndex.ExamText LIKE '%c%'). Two
                    ' adjacent spaces produce an empty piece, which becomes LIKE '%%'.
                    sFreeWord2 = Split(sFreeWord, " ", 5, 1)
                    If 1 < sFreeWord2.Length Then
                        pb_sSQLstringWhere = pb_sSQLstringWhere & "("
                        For iFreewordCnt = LBound(sFreeWord2) To UBound(sFreeWord2) - 1
                            pb_sSQLstringWhere = pb_sSQLstringWhere & "MainIndex.ExamText LIKE '%" & sFreeWord2(iFreewordCnt) & "%' AND "
                        Next
                        pb_sSQLstringWhere = pb_sSQLstringWhere & "MainIndex.ExamText LIKE '%" & sFreeWord2(UBound(sFreeWord2)) & "%')"
                    Else
                        ' A single word yields the same single LIKE as the quoted case, without
                        ' parentheses.
                        pb_sSQLstringWhere = pb_sSQLstringWhere & "MainIndex.ExamText LIKE '%" & sFreeWord & "%'"
                    End If
                End If
            Case 4  '分類名称検索
                ' The term matches when it occurs in the name held by any of the eight BunruiIndex
                ' aliases. All eight aliases must be present in the query this fragment is used
                ' with.
                pb_sSQLstringWhere = pb_sSQLstringWhere & "(BunruiIndex.BunruiName LIKE '%" & sFreeWord & "%' OR "
                pb_sSQLstringWhere = pb_sSQLstringWhere & "BunruiIndex_1.BunruiName LIKE '%" & sFreeWord & "%' OR "
                pb_sSQLstringWhere = pb_sSQLstringWhere & "BunruiIndex_2.BunruiName LIKE '%" & sFreeWord & "%' OR "
                pb_sSQLstringWhere = pb_sSQLstringWhere & "BunruiIndex_3.BunruiName LIKE '%" & sFreeWord & "%' OR "
                pb_sSQLstringWhere = pb_sSQLstringWhere & "BunruiIndex_4.BunruiName LIKE '%" & sFreeWord & "%' OR "
                pb_sSQLstringWhere = pb_sSQLstringWhere & "BunruiIndex_5.BunruiName LIKE '%" & sFreeWord & "%' OR "
                pb_sSQLstringWhere = pb_sSQLstringWhere & "BunruiIndex_6.BunruiName LIKE '%" & sFreeWord & "%' OR "
                pb_sSQLstringWhere = pb_sSQLstringWhere & "BunruiIndex_7.BunruiName LIKE '%" & sFreeWord & "%')"
        End Select

        MakeBaseSQL()
    End Sub

    '********************************************************************************
    '機能      :履歴を一つ前のSQL文字列に戻す
    '
    '返り値     :無し
    '
    '機能説明   :
    '
    '備考      :
    '
    '********************************************************************************
    Public Sub RollbackSQLHistory()

        ' Restores the full SQL saved at the current search-tree position and re-derives
        ' pb_sSQLstringWhere from it, so later MakeJoken calls append to that earlier state's
        ' conditions. pb_iSearchTreeIndex must lie within the bounds of pb_sSQLHistory.
        pb_sSQLstring = pb_sSQLHistory(pb_iSearchTreeIndex)
        SetWhereHistory(pb_sSQLstring)

    End Sub

    '********************************************************************************
    '機能      :SQLの履歴Add
    '
    '返り値     :無し
    '
    '機能説明   :SQL文字列の履歴を追加する
    '
    '備考      :
    '
    '********************************************************************************
    Public Sub AddSQLhistory()
        'Addする
        pb_iSQLHistoryCount = pb_iSearchTreeIndex + 1       '検索履歴
        ' The new entry goes right after the current tree position, and ReDim Preserve shrinks or
        ' grows the array to that size, so entries saved beyond that position are discarded.
        ' Example: with pb_iSearchTreeIndex = 2, the array becomes 0 to 3 and slot 3 receives
        ' pb_sSQLstring, whatever slots 4 onward held before.
        ReDim Preserve pb_sSQLHistory(pb_iSQLHistoryCount)
        pb_sSQLHistory(pb_iSQLHistoryCount) = pb_sSQLstring

    End Sub

    '********************************************************************************
    '機能      :指定SQL文からWhere条件を取得
    '
    '返り値     :無し
    '
    '機能説明   :
    '
    '備考      :
    '
    '********************************************************************************
    Public Sub SetWhereHistory(ByVal sSql As String)

        ' Takes the text between the first "WHERE" and the first "ORDER" as the current WHERE
        ' fragment; both searches are case-sensitive. If the computed range is invalid, for
        ' example when "ORDER" is absent and IndexOf returns -1, Mid throws, the message is shown
        ' and pb_sSQLstringWhere keeps its old value.
        Try

            Dim sJoken As String
            Dim iJokenStart As Integer
            Dim iJokenStop As Integer

            '抽出範囲
            iJokenStart = sSql.IndexOf("WHERE")           'WhereのStart
            ' IndexOf is 0-based and Mid is 1-based, so adding 6 lands on the space after WHERE.
            ' Example: in "SELECT * FROM T WHERE x=1 ORDER BY y", WHERE is at 16, start is 22 and
            ' ORDER is at 26. This gives Mid(sSql, 22, 4) = " x=1", which keeps the leading space
            ' and drops the space before ORDER.
            iJokenStart = iJokenStart + (Len("WHERE") + 1)
            iJokenStop = sSql.IndexOf("ORDER")           'OrderStart
            '文字抽出
            sJoken = Mid(sSql, iJokenStart, iJokenStop - iJokenStart)

            pb_sSQLstringWhere = sJoken

        Catch Exc As Exception

            MessageBox.Show("(SetWhereHistory)エラー番号：" & Err.Number & vbCrLf & Err.Description, MSGTTL_ERR)

        End Try
    End Sub

    '********************************************************************************
    '機能      :２つのレコードを交換す
    '
    '返り値     :なし
    '
    '機能説明   :
    '           :指定columnまでテータ（文字列で取得
    '           :それぞれの行にまた入れなおす？
    '備考      :
    '
    '********************************************************************************
    Public Sub SwapRecord(ByVal iFrom As Integer, ByVal iTo As Integer, ByRef grdData As DataGridExLib.clsDataGridEx, ByVal iCol As Integer)

        ' Moves row iFrom to position iTo while the rows in between shift one place toward iFrom.
        ' Only columns 0 to iCol are moved, and every value is written back as a string. These two
        ' lines run outside the Try, so a DataSource that is not a DataSet, or an unknown
        ' DataMember, raises to the caller instead of showing the message.
        Dim dataSet As System.Data.DataSet = grdData.DataSource
        Dim dataTable As System.Data.DataTable = dataSet.Tables(grdData.DataMember)

        Try

            Dim iCopy As Integer
            Dim i As Integer
            Dim astrCopy() As String

            If iFrom = iTo Then Exit Sub

            '前行コピー
            ReDim astrCopy(iCol)
            For i = LBound(astrCopy) To UBound(astrCopy)
                ' The source row is saved first because the shifting loop overwrites it.
                astrCopy(i) = CStr(dataTable.Rows(iFrom)(i) & "")
            Next

            'iFrom以外を１行下へ・・・(A)
            If iTo < iFrom Then
                ' Moving up: rows iTo to iFrom-1 shift down by one, walking from the bottom so
                ' each row is copied before it is overwritten. Example: iFrom=3, iTo=1 copies row
                ' 2 to 3, then row 1 to 2, and the saved row lands in 1.
                For iCopy = iFrom - 1 To iTo Step -1
                    For i = LBound(astrCopy) To UBound(astrCopy)
                        dataTable.Rows(iCopy + 1).Item(i) = dataTable.Rows(iCopy)(i) & ""
                    Next
                Next
            Else
                ' Moving down: rows iFrom+1 to iTo shift up by one, in increasing order for the
                ' same reason. Example: iFrom=1, iTo=3 copies row 2 to 1 and row 3 to 2, and the
                ' saved row lands in 3.
                For iCopy = iFrom + 1 To iTo
                    For i = LBound(astrCopy) To UBound(astrCopy)
                        dataTable.Rows(iCopy - 1).Item(i) = dataTable.Rows(iCopy)(i) & ""
                    Next
                Next
            End If

            'iFromを目的項目へコピー
            For i = LBound(astrCopy) To UBound(astrCopy)
                dataTable.Rows(iTo).Item(i) = astrCopy(i)
            Next


        Catch Exc As Exception

            MessageBox.Show("mdlCommon:SwapRecord：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    '********************************************************************************
    '機能      :指定された場所から文字列を取得
    '
    '返り値     :無し
    '
    '機能説明   :
    '
    '備考      :
    '
    '********************************************************************************
    Public Function GetStringFromDataGrid(ByVal oDataGrid As DataGridExLib.clsDataGridEx, ByVal iRow As Integer, ByVal iCol As Integer) As String
        ' Returns the grid cell as text; appending "" turns Nothing or DBNull into an empty
        ' string. On any error a message is shown and "" is returned, so an empty result does not
        ' tell an empty cell from a failure.
        Dim sRtn As String = ""

        Try

            Dim s As String = oDataGrid.Item(iRow, iCol) & ""

            sRtn = s

        Catch Exc As Exception

            MessageBox.Show("(GetStringFromDataGrid)エラー番号：" & Err.Number & vbCrLf & Err.Description, MSGTTL_ERR)

        End Try

        Return sRtn

    End Function

#Region "全履歴取得"
    '********************************************************************************
    '機能      :すべての履歴を表示
    '
    '返り値     :無し
    '
    '機能説明   :
    '
    '備考      :
    '
    '********************************************************************************
    Public Function GetAllHistory(ByRef strctHistory() As HISTORYINDEX, ByRef sErrMsg As String) As String
        ' Loads every TestLogIndex row, newest Date first, into strctHistory, resizing the array
        ' to the row count. Returns "" on success. On failure it returns the error number as text
        ' and puts the description in sErrMsg, leaving strctHistory in whatever state it had
        ' reached.
        Dim sRet As String
        Dim sSQL As String
        Dim sRetMsg As String

        Dim pcnADO As New OleDbConnection

        Dim datasetADO As DataSet
        Dim datatableADO As DataTable
        Dim daADO As OleDbDataAdapter
        Dim datarowADO As DataRow

        Dim iResultNum As Integer         'データ件数
        Dim i As Integer  'ループ用インデックス

        datasetADO = New DataSet("DS_HISTORY")

        Static iCountMonitor As Integer = 0

        '値取得
        Try
            sRetMsg = ""
            sErrMsg = ""

            'SQL立てる

            sSQL = "SELECT "
            sSQL = sSQL & "TestKey,"
            sSQL = sSQL & "TestID,"
            sSQL = sSQL & "Date,"
            sSQL = sSQL & "FileNo,"
            sSQL = sSQL & "NendoCode,"
            sSQL = sSQL & "Daigakumei,"
            sSQL = sSQL & "NitteiHoushiki,"
            sSQL = sSQL & "GakubuGakka,"
            sSQL = sSQL & "MondaiNo,"
            sSQL = sSQL & "FindItems,"
            sSQL = sSQL & "TestMemo,"
            sSQL = sSQL & "DaimonNo,"
            sSQL = sSQL & "KousyuName,"
            sSQL = sSQL & "PrefName,"
            sSQL = sSQL & "CommonNo,"
            sSQL = sSQL & "SetName "
            sSQL = sSQL & "FROM TestLogIndex "
            sSQL = sSQL & "ORDER BY Date DESC,TestID,TestKey"

            ' Fill opens and closes the connection itself when it is given a closed one, so no
            ' explicit Open is needed.
            pcnADO.ConnectionString = CreateDBConnStr()
            daADO = New OleDbDataAdapter(sSQL, pcnADO)
            daADO.Fill(datasetADO, "t_History")
            datatableADO = datasetADO.Tables("t_History")

            iResultNum = datatableADO.Rows.Count

            ' With zero rows this becomes ReDim (-1), which gives an empty array, and the loop
            ' does not run.
            ReDim strctHistory(iResultNum - 1)

            For i = 0 To (iResultNum - 1)
                datarowADO = datatableADO.Rows(i)
                ' Columns are read by position, so their order must match the SELECT list above.
                strctHistory(i).iTestKey = datarowADO.Item(0)
                strctHistory(i).iTestID = datarowADO.Item(1)
                strctHistory(i).dateDate = datarowADO.Item(2)
                strctHistory(i).sFileNo = datarowADO.Item(3)
                strctHistory(i).sNendoCode = datarowADO.Item(4)
                strctHistory(i).sDaigakumei = datarowADO.Item(5)
                strctHistory(i).sNitteiHoushiki = datarowADO.Item(6)
                strctHistory(i).sGakubuGakka = datarowADO.Item(7)
                strctHistory(i).iMondaiNo = datarowADO.Item(8)
                strctHistory(i).sFindItems = datarowADO.Item(9)
                strctHistory(i).sDaimonNo = datarowADO.Item(11)
                strctHistory(i).sKousyuName = datarowADO.Item(12)
                strctHistory(i).sPrefName = datarowADO.Item(13)
                ' Only the last two fields append "", so a null there becomes empty text. A null
                ' in any earlier field fails its conversion and ends in the error return.
                strctHistory(i).sCommonNo = datarowADO.Item(14) & ""
                strctHistory(i).sSetName = datarowADO.Item(15) & ""
            Next

            pcnADO.Close()

            sRet = sRetMsg

        Catch Exc As Exception

            sRetMsg = Err.Number
            sErrMsg = Err.Description
            sRet = sRetMsg

        End Try

        Return sRet

    End Function

#End Region
#Region "単一履歴項目編集"
    ''' <summary>
    ''' Renames a set: every TestLogIndex row whose Date text begins with the entry's date in
    ''' FORMAT_DATE form and whose SetName equals sOrgLabel gets strctHistory.sSetName. The match
    ''' needs FORMAT_DATE to produce the same ten characters as the Date column's text. Both names
    ''' are trimmed and have single quotes doubled. On success the incoming sErrMsg is returned
    ''' unchanged; on failure the error number is returned and sErrMsg receives the description.
    ''' </summary>
    Public Function Set_SetName(ByVal strctHistory As HISTORYINDEX, ByVal sOrgLabel As String, ByRef sErrMsg As String) As String
        Dim sRet As String
        Dim sSQL As String
        Dim sRetMsg As String

        Dim pcnADO_UPDATE As New OleDbConnection
        Dim pcmADO_UPDATE As OleDbCommand

        Try

            sSQL = "UPDATE TestLogIndex "
            sSQL = sSQL & "SET SetName = '" & Replace(Trim(strctHistory.sSetName), "'", "''", 1, -1, CompareMethod.Text) & "' "
            sSQL = sSQL & "WHERE LEFT(Date,10) = '" & strctHistory.dateDate.ToString(FORMAT_DATE) & "'"
            sSQL = sSQL & "  AND SetName = '" & Replace(Trim(sOrgLabel), "'", "''", 1, -1, CompareMethod.Text) & "'"

            pcnADO_UPDATE.ConnectionString = CreateDBConnStr()
            pcnADO_UPDATE.Open()
            pcmADO_UPDATE = New OleDbCommand(sSQL, pcnADO_UPDATE)
            pcmADO_UPDATE.ExecuteNonQuery()

            pcnADO_UPDATE.Close()

            sRet = sErrMsg

        Catch Exc As Exception

            sRetMsg = Err.Number
            sErrMsg = Err.Description
            sRet = sRetMsg

        Finally

            ' Disposes the connection on both paths, including when Open or ExecuteNonQuery throws
            ' before Close is reached.
            pcnADO_UPDATE.Dispose()

        End Try

        Return sRet

    End Function

#End Region
#Region "単一履歴項目削除"
    ''' <summary>
    ''' Deletes every TestLogIndex row whose Date text starts with sDate and whose DaimonNo and
    ''' SetName equal the arguments. sDate must therefore be passed in the same ten-character form
    ''' as the stored dates. Each value has its single quotes doubled but, unlike in Set_SetName, is
    ''' not trimmed. Return values follow the same pattern as Set_SetName.
    ''' </summary>
    Public Function Del_TestLogIndex(ByVal sDate As String, ByVal sDaimonNo As String, ByVal sSetName As String, ByRef sErrMsg As String) As String
        Dim sRet As String          'リターンヴァリュー
        Dim sSQL As String
        Dim sRetMsg As String

        Dim pcnADO_UPDATE As New OleDbConnection
        Dim pcmADO_UPDATE As OleDbCommand

        Try

            sSQL = "DELETE FROM TestLogIndex "
            sSQL = sSQL & "WHERE LEFT(Date,10) = '" & Replace(sDate, "'", "''") & "'"
            sSQL = sSQL & "  AND DaimonNo = '" & Replace(sDaimonNo, "'", "''") & "'"
            sSQL = sSQL & "  AND SetName = '" & Replace(sSetName, "'", "''") & "'"

            pcnADO_UPDATE.ConnectionString = CreateDBConnStr()
            pcnADO_UPDATE.Open()
            pcmADO_UPDATE = New OleDbCommand(sSQL, pcnADO_UPDATE)
            pcmADO_UPDATE.ExecuteNonQuery()

            pcnADO_UPDATE.Close()

            sRet = sErrMsg

        Catch Exc As Exception

            sRetMsg = Err.Number
            sErrMsg = Err.Description
            sRet = sRetMsg

        Finally

            pcnADO_UPDATE.Dispose()

        End Try

        Return sRet

    End Function

#End Region

End Module
