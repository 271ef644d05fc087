' Builds the search SQL as module-level text, runs it, and shows the result in a grid. InitSQL
' resets the history counter and writes the column list, source query, year filter and sort order
' into the shared pb_sSQLstring* variables. Each MakeJoken* routine then ANDs one more condition
' onto pb_sSQLstringWhere and ends by calling MakeBaseSQL, which joins the parts into
' pb_sSQLstring and records it through AddSQLhistory. GetRecords runs pb_sSQLstring over OleDb,
' adds an unchecked Boolean column, and binds the rows to a clsDataGridEx; SetInitData binds the
' already loaded pb_dtSet instead. Conditions only accumulate, so InitSQL has to run again to
' clear them before a new search.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms 'TextBox型を参照するために必要

Imports DataGridExLib


''' <summary>
''' mdlCommon      :モジュール(P05W0000_Common.vb) 
''' 処理概要    　    :共通定数,グローバル変数,グローバル関数を定義する
''' </summary>
Partial Module mdlCommon

    '##############################################################################################
    '　定数宣言
    '##############################################################################################

    '##############################################################################################
    '　グローバル変数宣言
    '##############################################################################################

    '--------------------------------------------------------------------------
    'MODULE_NAME : GetRecords()
    '機能　　　　　　　　　　　　　　　　　　　　　　　　　　 
    'グリッドコントロールに内容を表示する
    '　・指定されたSQL文で検索を行い、グリッドコントロールにセットする
    '　　①SQL文による検索を行う
    '　　②スキーマ情報の追加する　※ここに入れると効率が悪い？
    '　　③グリッドコントロールの設定
    '--------------------------------------------------------------------------
    ''' <summary>
    ''' 検索文字列に合致するデータを検索し、グリッドに設定する
    ''' </summary>
    ''' <param name="grdData">検索結果を表示するグリッドコントロール</param>
    ''' <returns>Integer レコード数(0で検索０件またはエラー)</returns>
    ''' <remarks>
    ''' </remarks>
    Public Function GetRecords(ByRef grdData As DataGridExLib.clsDataGridEx) As Integer

        ' Runs whatever pb_sSQLstring currently holds, so MakeBaseSQL (directly or through InitSQL
        ' or a MakeJoken* routine) must have built it first; the return value is the fetched row
        ' count, or 0 on failure.
        Dim pOleDBConn As System.Data.OleDb.OleDbConnection     'OleDBコネクション 
        Dim pOleDBDataAdapter As System.Data.OleDb.OleDbDataAdapter
        Dim pds As DataSet
        Dim lLoopCount As Integer
        Dim lRecAfter As Integer

        pOleDBConn = New System.Data.OleDb.OleDbConnection()
        pds = New DataSet("DS_RESULT")

        Try
            ' The connection only receives its string here; the adapter opens it when Fill needs
            ' it.
            pOleDBConn.ConnectionString = CreateDBConnStr()

            pOleDBDataAdapter = New System.Data.OleDb.OleDbDataAdapter(pb_sSQLstring, pOleDBConn)
            ' Fill opens the closed connection itself, creates the DT_MAININDEX table from the
            ' result's columns, and closes the connection again afterwards.
            pOleDBDataAdapter.Fill(pds, DT_MAININDEX)

            '　スキーマ
            pds.Tables(DT_MAININDEX).Columns.Add(pb_sMappingNameTbl1(0), System.Type.GetType("System.Boolean"))

            '　レコード数を取得
            lRecAfter = pds.Tables(DT_MAININDEX).Rows.Count

            '　レコードが１件以上ある場合のみ処理を行う
            If lRecAfter > 0 Then
                'データは全て未チェックで読み込む
                For lLoopCount = 0 To lRecAfter - 1 'データアダプタ取得件数分ループ
                    ' The column added above gives existing rows DBNull rather than False, so each
                    ' row is set explicitly to give every check box a definite unchecked value.
                    pds.Tables(DT_MAININDEX).Rows(lLoopCount).Item(pb_sMappingNameTbl1(0)) = False
                Next

                'データバインド
                grdData.SetDataBinding(pds, DT_MAININDEX)
            End If

            ' Because Fill already closed the connection it opened, this Close normally finds it
            ' closed already.
            pOleDBConn.Close()

        Catch ex As System.Exception
            ' Err.Number and Err.Description are taken from the VB Err object, which is filled
            ' with this exception when it is caught.
            System.Windows.Forms.MessageBox.Show("mdlCommon:GetRecords：" & Err.Number & vbNewLine & Err.Description, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            '-- エラーした場合は０を返す
            lRecAfter = 0
        End Try
        
        ' A result of 0 covers both an empty search and an error, and in both cases SetDataBinding
        ' was skipped, so the grid keeps whatever it was bound to before.
        GetRecords = lRecAfter

    End Function

    '#############################################################################
    'MODULE_NAME: SetInitData()
    '機能
    '　グローバル変数にデータセットされているデータ（すべて）を
    '　DataGridにセットする
    '　戻り　：レコード数
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－　
    Public Function SetInitData(ByRef DataGrid As clsDataGridEx) As Integer

        ' Binds the grid to the DT_MAININDEX table of the shared pb_dtSet without running any SQL,
        ' and returns that table's row count.
        Dim dt As DataTable
        Dim lRecAfter As Integer

        Try
            dt = pb_dtSet.Tables(DT_MAININDEX)
            lRecAfter = dt.Rows.Count
            ' Unlike GetRecords, the binding happens even when the table has no rows, and no
            ' Boolean column is added here.
            DataGrid.SetDataBinding(pb_dtSet, DT_MAININDEX)
            SetInitData = lRecAfter

        Catch ex As Exception
            ' On an error the function name is never assigned, so the caller receives the Integer
            ' default of 0.
            MsgBox(Err.Number & ":" & Err.Description)

        End Try

    End Function

    '#############################################################################
    'MODULE_NAME: MakeBaseSQL()
    '機能　SQL文の生成を行う
    '　・グローバル変数に格納されているチェック状況から
    '　　SQL文を組み立てる
    '　
    '　引数　：なし
    '　戻り　：なし
    '　補足　：SQL文はグローバル変数に格納される
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－　
    Public Sub MakeBaseSQL()

        '　選択列の指定
        pb_sSQLstring = "SELECT " & pb_sSQLstringField & " FROM " & pb_sSQLstringFrom

        '　検索条件が指定されている場合
        If Not pb_sSQLstringWhere = "" Then
            ' WHERE and ORDER BY are added only when their text is non-empty, so an unfiltered
            ' query is still valid SQL; InitSQL always fills the WHERE text, though.
            pb_sSQLstring = pb_sSQLstring & " WHERE " & pb_sSQLstringWhere
        End If

        '　並び順の指定がされている場合
        If Not pb_sSQLstringOrder = "" Then
            pb_sSQLstring = pb_sSQLstring & " ORDER BY " & pb_sSQLstringOrder
        End If


        'SQL文の履歴を保存
        Call AddSQLhistory()

    End Sub

    ''' <summary>
    ''' Resets the SQL history counter, then rewrites the column list, the source query, the year
    ''' filter and the sort order from scratch, discarding any condition added by earlier MakeJoken*
    ''' calls, and finally builds the statement.
    ''' </summary>
    Public Sub InitSQL()

        ' Becomes True once the first year has been written, so every later year is preceded by "
        ' or " and the first one is not.
        Dim selectFlag As Boolean = False
        Dim intValue As Integer = 16

        Dim strNenndo As String = Right("0" & intValue, 2)

        'SQL履歴保管カウンタの初期化
        pb_iSQLHistoryCount = -1

        '　選択列の指定
        pb_sSQLstringField = ""
        ' Column aliases come from pb_sMappingNameTbl1 indices 2 to 25; 新着 and MainIndex.CommonNo
        ' keep their own names. Index 0 is not selected because GetRecords adds that column after
        ' the fill.
        pb_sSQLstringField = pb_sSQLstringField & "新着,"
        pb_sSQLstringField = pb_sSQLstringField & "ExistIndex.ExistName AS " & pb_sMappingNameTbl1(2) & ","
        pb_sSQLstringField = pb_sSQLstringField & "ExistIndex_1.ExistName AS " & pb_sMappingNameTbl1(3) & ","

        pb_sSQLstringField = pb_sSQLstringField & "MainIndex.NendoCode AS " & pb_sMappingNameTbl1(4) & ","
        pb_sSQLstringField = pb_sSQLstringField & "KousyuIndex.KousyuName AS " & pb_sMappingNameTbl1(5) & ","
        pb_sSQLstringField = pb_sSQLstringField & "PrefIndex.PrefName AS " & pb_sMappingNameTbl1(6) & ","

        pb_sSQLstringField = pb_sSQLstringField & "UnivIndex.UnivName AS " & pb_sMappingNameTbl1(7) & ","
        pb_sSQLstringField = pb_sSQLstringField & "FileIndex.GakubuInfo AS " & pb_sMappingNameTbl1(8) & ","
        pb_sSQLstringField = pb_sSQLstringField & "FileIndex.NitteiInfo AS " & pb_sMappingNameTbl1(9) & ","
        pb_sSQLstringField = pb_sSQLstringField & "MainIndex.DaimonID AS " & pb_sMappingNameTbl1(10) & ","


        pb_sSQLstringField = pb_sSQLstringField & "BunruiIndex.bunruiName AS " & pb_sMappingNameTbl1(11) & ","
        pb_sSQLstringField = pb_sSQLstringField & "BunruiIndex_1.bunruiName AS " & pb_sMappingNameTbl1(12) & ","

        pb_sSQLstringField = pb_sSQLstringField & "BunruiIndex_2.bunruiName AS " & pb_sMappingNameTbl1(13) & ","
        pb_sSQLstringField = pb_sSQLstringField & "BunruiIndex_3.bunruiName AS " & pb_sMappingNameTbl1(14) & ","

        pb_sSQLstringField = pb_sSQLstringField & "BunruiIndex_4.bunruiName AS " & pb_sMappingNameTbl1(15) & ","
        pb_sSQLstringField = pb_sSQLstringField & "BunruiIndex_5.bunruiName AS " & pb_sMappingNameTbl1(16) & ","

        pb_sSQLstringField = pb_sSQLstringField & "BunruiIndex_6.bunruiName AS " & pb_sMappingNameTbl1(17) & ","
        pb_sSQLstringField = pb_sSQLstringField & "BunruiIndex_7.bunruiName AS " & pb_sMappingNameTbl1(18) & ","

        pb_sSQLstringField = pb_sSQLstringField & "NanidoIndex.NanidoName AS " & pb_sMappingNameTbl1(19) & ","
        pb_sSQLstringField = pb_sSQLstringField & "KaihouIndex.KaihouName AS " & pb_sMappingNameTbl1(20) & ","

        pb_sSQLstringField = pb_sSQLstringField & "MainIndex.MainMemo AS " & pb_sMappingNameTbl1(21) & ","
        pb_sSQLstringField = pb_sSQLstringField & "MainIndex.DaimonNo AS " & pb_sMappingNameTbl1(22) & ","
        pb_sSQLstringField = pb_sSQLstringField & "MainIndex.CommonNo,"

        pb_sSQLstringField = pb_sSQLstringField & "FileIndex.NyushiInfo AS " & pb_sMappingNameTbl1(24) & ","
        pb_sSQLstringField = pb_sSQLstringField & "MainIndex.FileID AS " & pb_sMappingNameTbl1(25) & ","

        ' The last column is a constant blank under the name at index pb_ciKensakuJokenColNum, and
        ' it carries no trailing comma, so it must stay last in the list.
        pb_sSQLstringField = pb_sSQLstringField & "' ' AS " & pb_sMappingNameTbl1(pb_ciKensakuJokenColNum)

        '　テーブル取得指定
        pb_sSQLstringFrom = "検索結果表示用クエリ"

        '条件分岐なし
        pb_sSQLstringWhere = ""


        ' True when at least one of the thirteen year flags (2000 to 2012) is unchecked; only then
        ' is an explicit year list needed.
        If Not strctMySubject.b2012 Or
        Not strctMySubject.b2011 Or
        Not strctMySubject.b2010 Or
        Not strctMySubject.b2009 Or
        Not strctMySubject.b2008 Or
        Not strctMySubject.b2007 Or
        Not strctMySubject.b2006 Or
        Not strctMySubject.b2005 Or
        Not strctMySubject.b2004 Or
        Not strctMySubject.b2003 Or
        Not strctMySubject.b2002 Or
        Not strctMySubject.b2001 Or
        Not strctMySubject.b2000 Then

            pb_sSQLstringWhere = "("
            If strctMySubject.b2000 = True Then
                ' Years are written in ascending order whatever order they were checked in.
                ' Example: only 2001 and 2005 checked gives "( MainIndex.NendoCode = 2001  or
                ' MainIndex.NendoCode = 2005 )".
                pb_sSQLstringWhere = pb_sSQLstringWhere & " MainIndex.NendoCode = 2000 "
                selectFlag = True
            End If
            If strctMySubject.b2001 = True Then
                If selectFlag Then
                    pb_sSQLstringWhere = pb_sSQLstringWhere & " or "
                End If
                pb_sSQLstringWhere = pb_sSQLstringWhere & " MainIndex.NendoCode = 2001 "
                selectFlag = True
            End If
            If strctMySubject.b2002 = True Then
                If selectFlag Then
                    pb_sSQLstringWhere = pb_sSQLstringWhere & " or "
                End If
                pb_sSQLstringWhere = pb_sSQLstringWhere & " MainIndex.NendoCode = 2002 "
                selectFlag = True
            End If
            If strctMySubject.b2003 = True Then
                If selectFlag Then
                    pb_sSQLstringWhere = pb_sSQLstringWhere & " or "
                End If
                pb_sSQLstringWhere = pb_sSQLstringWhere & " MainIndex.NendoCode = 2003 "
                selectFlag = True
            End If
            If strctMySubject.b2004 = True Then
                If selectFlag Then
                    pb_sSQLstringWhere = pb_sSQLstringWhere & " or "
                End If
                pb_sSQLstringWhere = pb_sSQLstringWhere & " MainIndex.NendoCode = 2004 "
                selectFlag = True
            End If
            If strctMySubject.b2005 = True Then
                If selectFlag Then
                    pb_sSQLstringWhere = pb_sSQLstringWhere & " or "
                End If
                pb_sSQLstringWhere = pb_sSQLstringWhere & " MainIndex.NendoCode = 2005 "
                selectFlag = True
            End If
            If strctMySubject.b2006 = True Then
                If selectFlag Then
                    pb_sSQLstringWhere = pb_sSQLstringWhere & " or "
                End If
                pb_sSQLstringWhere = pb_sSQLstringWhere & " MainIndex.NendoCode = 2006 "
                selectFlag = True
            End If
            If strctMySubject.b2007 = True Then
                If selectFlag Then
                    pb_sSQLstringWhere = pb_sSQLstringWhere & " or "
                End If
                pb_sSQLstringWhere = pb_sSQLstringWhere & " MainIndex.NendoCode = 2007 "
                selectFlag = True
            End If
            If strctMySubject.b2008 = True Then
                If selectFlag Then
                    pb_sSQLstringWhere = pb_sSQLstringWhere & " or "
                End If
                pb_sSQLstringWhere = pb_sSQLstringWhere & " MainIndex.NendoCode = 2008 "
                selectFlag = True
            End If
            If strctMySubject.b2009 = True Then
                If selectFlag Then
                    pb_sSQLstringWhere = pb_sSQLstringWhere & " or "
                End If
                pb_sSQLstringWhere = pb_sSQLstringWhere & " MainIndex.NendoCode = 2009 "
                selectFlag = True
            End If
            If strctMySubject.b2010 = True Then
                If selectFlag Then
                    pb_sSQLstringWhere = pb_sSQLstringWhere & " or "
                End If
                pb_sSQLstringWhere = pb_sSQLstringWhere & " MainIndex.NendoCode = 2010 "
                selectFlag = True
            End If

            If strctMySubject.b2011 = True Then
                If selectFlag Then
                    pb_sSQLstringWhere = pb_sSQLstringWhere & " or "
                End If
                pb_sSQLstringWhere = pb_sSQLstringWhere & " MainIndex.NendoCode = 2011 "
                selectFlag = True
            End If


            If strctMySubject.b2012 = True Then
                If selectFlag Then
                    pb_sSQLstringWhere = pb_sSQLstringWhere & " or "
                End If
                pb_sSQLstringWhere = pb_sSQLstringWhere & " MainIndex.NendoCode = 2012 "
                selectFlag = True
            End If


            ' With no year selected the list matches no year, so the result is empty.
            pb_sSQLstringWhere = pb_sSQLstringWhere & IIf(selectFlag, "", " MainIndex.NendoCode = 0 ") & ")"
        Else
            ' When all thirteen years are checked, no year list is written; a condition on FileID
            ' is used instead, which also keeps the WHERE text non-empty.
            pb_sSQLstringWhere = "MainIndex.FileID<>0"

        End If


        '　並び順指定
        pb_sSQLstringOrder = "FileID,DaimonID"

        ' Calling MakeBaseSQL here also stores this initial statement as the first history entry
        ' after the counter reset above.
        MakeBaseSQL()

    End Sub

    Public Sub MakeJokenNendo(ByVal iYear As Integer)

        Dim iShow As Integer

        Const FILEID_YEAR_BASE = 2030

        ' The year is turned into an offset from 2030 and compared with characters 5 and 6 of
        ' MainIndex.FileID. Example: iYear 2012 gives 18, so the condition is
        ' RIGHT(LEFT(MainIndex.FileID,6),2) = 18.
        iShow = FILEID_YEAR_BASE - CInt(iYear)

        ' Every MakeJoken* routine uses this pattern: it adds AND only when a condition already
        ' exists, so conditions chain in the order the routines are called.
        If Not pb_sSQLstringWhere = "" Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & " AND "
        End If
        pb_sSQLstringWhere = pb_sSQLstringWhere & "RIGHT(LEFT(MainIndex.FileID,6),2) = " & iShow

        'SQL文の生成
        MakeBaseSQL()

    End Sub

    Public Sub MakeJokenKousyu(ByVal iKousyuCode As Integer)

        If Not pb_sSQLstringWhere = "" Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & " AND "
        End If
        ' The integer code is written unquoted, as a numeric comparison on the university's
        ' KousyuCode.
        pb_sSQLstringWhere = pb_sSQLstringWhere & "UnivIndex.KousyuCode = " & iKousyuCode

        'SQL文の生成
        MakeBaseSQL()

    End Sub
    Public Sub MakeJokenHensyuUmu(ByVal bYesNo As Boolean)

        If Not pb_sSQLstringWhere = "" Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & " AND "
        End If
        ' Concatenating the Boolean writes the text True or False into the SQL, so the condition
        ' reads MainIndex.DocExistCode = True or = False.
        pb_sSQLstringWhere = pb_sSQLstringWhere & "MainIndex.DocExistCode = " & bYesNo

        'SQL文の生成
        MakeBaseSQL()

    End Sub
    Public Sub MakeJokenKaitouUmu(ByVal bYesNo As Boolean)

        If Not pb_sSQLstringWhere = "" Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & " AND "
        End If
        ' Same True/False text as the previous routine, applied to MainIndex.AnsExistCode.
        pb_sSQLstringWhere = pb_sSQLstringWhere & "MainIndex.AnsExistCode = " & bYesNo

        'SQL文の生成
        MakeBaseSQL()

    End Sub
    Public Sub MakeJokenMemoUmu(ByVal bYesNo As Boolean)

        If Not pb_sSQLstringWhere = "" Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & " AND "
        End If

        ' A NULL memo makes TRIM(...)<>'' unknown rather than true, so the True branch excludes
        ' NULL memos, and the False branch has to name ISNULL explicitly to include them.
        If bYesNo = True Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & "TRIM(MainIndex.MainMemo)<>''"
        Else
            pb_sSQLstringWhere = pb_sSQLstringWhere & "(TRIM(MainIndex.MainMemo)='' OR ISNULL(MainIndex.MainMemo))"
        End If

        'SQL文の生成
        MakeBaseSQL()

    End Sub

    ''' <summary>
    ''' Builds MainIndex.NanidoCode [NOT] IN(...) from every element of the array. Example: {1,3}
    ''' with bNot True gives "MainIndex.NanidoCode NOT IN(1,3)".
    ''' </summary>
    Public Sub MakeJokenNanido(ByRef iNanidoCode() As Integer, ByRef bNot As Boolean)

        Dim iloop As Integer

        If Not pb_sSQLstringWhere = "" Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & " AND "
        End If
        pb_sSQLstringWhere = pb_sSQLstringWhere & "MainIndex.NanidoCode "

        If bNot Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & "NOT "
        End If

        pb_sSQLstringWhere = pb_sSQLstringWhere & "IN("

        For iloop = LBound(iNanidoCode) To UBound(iNanidoCode)
            pb_sSQLstringWhere = pb_sSQLstringWhere & iNanidoCode(iloop)
            ' A comma follows every element except the last, so the list never ends with a
            ' dangling separator.
            If iloop < UBound(iNanidoCode) Then
                pb_sSQLstringWhere = pb_sSQLstringWhere & ","
            End If
        Next

        pb_sSQLstringWhere = pb_sSQLstringWhere & ")"

        'SQL文の生成
        MakeBaseSQL()

    End Sub
    ''' <summary>
    ''' Each code is matched as a substring of the STR text of MainIndex.KaihouCode, so code 2 also
    ''' matches values such as 12 or 21. Example: {2,5} with bNot True gives "NOT
    ''' (STR(MainIndex.KaihouCode) LIKE '%2%' OR STR(MainIndex.KaihouCode) LIKE '%5%')".
    ''' </summary>
    Public Sub MakeJokenKaitou(ByRef iKaihouCode() As Integer, ByRef bNot As Boolean)

        Dim iloop As Integer

        If Not pb_sSQLstringWhere = "" Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & " AND "
        End If
        If bNot Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & "NOT "
        End If

        ' With more than one code, parentheses make NOT cover the whole OR group and keep the ORs
        ' from escaping the preceding AND chain. A single code needs neither, so none are written.
        If 0 < UBound(iKaihouCode) Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & "("
        End If

        For iloop = LBound(iKaihouCode) To UBound(iKaihouCode)
            pb_sSQLstringWhere = pb_sSQLstringWhere & "STR(MainIndex.KaihouCode) LIKE '%" & iKaihouCode(iloop) & "%'"
            If iloop < UBound(iKaihouCode) Then
                pb_sSQLstringWhere = pb_sSQLstringWhere & " OR "
            End If
        Next

        If 0 < UBound(iKaihouCode) Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & ")"
        End If

        'SQL文の生成
        MakeBaseSQL()

    End Sub

    Public Sub MakeJokenGakubu(ByVal T_Keitou As DataTable, ByVal bFlag As Boolean)


        If Not pb_sSQLstringWhere = "" Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & " AND "
        End If

        ' Only row 0, column 0 of the table is used. With bFlag the pattern keeps just its first
        ' character (for example "3A" gives '%@3%'); otherwise the whole value, with quotes
        ' doubled, must follow an @ somewhere in GakubuCode.
        If bFlag = True Then
            '指定のGakubuコードを含む学部はすべて検索対象とする
            pb_sSQLstringWhere = pb_sSQLstringWhere & "FileIndex.GakubuCode LIKE '%@" & Left(T_Keitou.Rows(0).Item(0), 1) & "%'"

        Else
            '指定のデータと一致するもの
            pb_sSQLstringWhere = pb_sSQLstringWhere & "FileIndex.GakubuCode LIKE '%@" & Replace(T_Keitou.Rows(0).Item(0).ToString(), "'", "''") & "%'"

        End If


        'SQL文の生成
        MakeBaseSQL()

    End Sub

    Public Sub MakeJokenDaigaku(ByVal T_Daigaku As DataTable, ByVal bFlag As Boolean)

        If Not pb_sSQLstringWhere = "" Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & " AND "
        End If

        If bFlag = True Then
            ' With bFlag, the first character of the code is compared with the tens digit of
            ' AiueoCode (for example 23 gives = 2, matching 20 to 29). For 101 that rule would
            ' give = 1, which 101 itself, with tens digit 0, does not satisfy, so 101 is matched
            ' exactly instead.
            If T_Daigaku.Rows(0).Item(0) = 101 Then
                '指定のデータと一致するもの
                pb_sSQLstringWhere = pb_sSQLstringWhere & "UnivIndex.AiueoCode = 101"
            Else
                '指定のコードと先頭の桁が一致する大学はすべて検索対象とする
                pb_sSQLstringWhere = pb_sSQLstringWhere & "LEFT(RIGHT(UnivIndex.AiueoCode,2),1) = " & Left(T_Daigaku.Rows(0).Item(0), 1)
            End If

        Else
            '指定のデータと一致するもの
            pb_sSQLstringWhere = pb_sSQLstringWhere & "UnivIndex.AiueoCode = " & T_Daigaku.Rows(0).Item(0)
        End If

        'SQL文の生成
        MakeBaseSQL()

    End Sub

    Public Sub MakeJokenChiiki(ByVal T_Chiiki As DataTable, ByVal bFlag As Boolean)

        If Not pb_sSQLstringWhere = "" Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & " AND "
        End If


        ' Same grouping as the university filter: with bFlag, the first character of the code is
        ' compared with the tens digit of PrefCode (for example 13 gives = 1); otherwise PrefCode
        ' must equal the value exactly.
        If bFlag = True Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & "LEFT(RIGHT(PrefIndex.PrefCode,2),1) = " & Left(T_Chiiki.Rows(0).Item(0), 1)

        Else
            pb_sSQLstringWhere = pb_sSQLstringWhere & "PrefIndex.PrefCode = " & T_Chiiki.Rows(0).Item(0)

        End If


        'SQL文の生成
        MakeBaseSQL()

    End Sub

    Public Sub MakeJokenNittei(ByVal iNittei As Integer)

        If Not pb_sSQLstringWhere = "" Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & " AND "
        End If
        ' Matches schedule text that begins with the number followed by a slash, for example 3
        ' gives LEFT(FileIndex.NitteiInfo,2) = '3/'. Because only two characters are compared,
        ' only a single-digit value can match.
        pb_sSQLstringWhere = pb_sSQLstringWhere & "LEFT(FileIndex.NitteiInfo,2) = '" & iNittei & "/'"

        'SQL文の生成
        MakeBaseSQL()

    End Sub

    Public Sub MakeJokenHoushiki(ByVal sHoushiki As String)
        Dim strHoushiki As String = ""
        Dim sHoushikiSql As String

        'strHoushiki (A|B|C)をFileIndex.NitteiInfoから検索する
        If sHoushiki = "A" Then

            ' The full-width form of the same letter is also searched, so entries written with
            ' either width match.
            strHoushiki = "Ａ"
        ElseIf sHoushiki = "B" Then

            strHoushiki = "Ｂ"
        ElseIf sHoushiki = "C" Then

            strHoushiki = "Ｃ"
        End If

        If Not pb_sSQLstringWhere = "" Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & " AND "
        End If

        ' Only the caller's text has its quotes doubled; the full-width letter is one of three
        ' fixed values and is inserted as it stands.
        sHoushikiSql = Replace(sHoushiki, "'", "''")

        ' A row qualifies when either letter form appears in either NitteiInfo or GakubuInfo; the
        ' outer parentheses keep these four ORs from breaking the surrounding AND chain.
        pb_sSQLstringWhere = pb_sSQLstringWhere & "((FileIndex.NitteiInfo LIKE '%" & sHoushikiSql & "%' " & _
                                                  "OR FileIndex.NitteiInfo LIKE '%" & strHoushiki & "%') OR "
        pb_sSQLstringWhere = pb_sSQLstringWhere & "(FileIndex.GakubuInfo LIKE '%" & sHoushikiSql & "%' " & _
                                                  "OR FileIndex.GakubuInfo LIKE '%" & strHoushiki & "%'))"

        'SQL文の生成
        MakeBaseSQL()

    End Sub

    Public Sub MakeJokenTerm(ByVal iTerm As Integer)
        Dim strTerm(4) As String

        ' An iTerm of 1 selects the five first-term spellings; any other value selects the
        ' second-term ones. The spellings cover the kanji word, a half-width digit, a full-width
        ' digit, a kanji numeral and a Roman numeral.
        If iTerm = 1 Then
            strTerm(0) = "前期"
            strTerm(1) = "1次"
            strTerm(2) = "１次"
            strTerm(3) = "一次"
            strTerm(4) = "Ⅰ期"
        Else
            strTerm(0) = "後期"
            strTerm(1) = "2次"
            strTerm(2) = "２次"
            strTerm(3) = "二次"
            strTerm(4) = "Ⅱ期"
        End If


        If Not pb_sSQLstringWhere = "" Then
            pb_sSQLstringWhere = pb_sSQLstringWhere & " AND "
        End If

        ' A row qualifies when any of the five spellings appears in NitteiInfo or in GakubuInfo;
        ' the whole group is parenthesised so it joins earlier conditions as a single AND term.
        pb_sSQLstringWhere = pb_sSQLstringWhere & "((FileIndex.NitteiInfo LIKE '%" & strTerm(0) & "%' " & _
                                                  "OR FileIndex.NitteiInfo LIKE '%" & strTerm(1) & "%' " & _
                                                  "OR FileIndex.NitteiInfo LIKE '%" & strTerm(2) & "%' " & _
                                                  "OR FileIndex.NitteiInfo LIKE '%" & strTerm(3) & "%' " & _
                                                  "OR FileIndex.NitteiInfo LIKE '%" & strTerm(4) & "%') OR "

        pb_sSQLstringWhere = pb_sSQLstringWhere & "(FileIndex.GakubuInfo LIKE '%" & strTerm(0) & "%' " & _
                                                  "OR FileIndex.GakubuInfo LIKE '%" & strTerm(1) & "%' " & _
                                                  "OR FileIndex.GakubuInfo LIKE '%" & strTerm(2) & "%' " & _
                                                  "OR FileIndex.GakubuInfo LIKE '%" & strTerm(3) & "%' " & _
                                                  "OR FileIndex.GakubuInfo LIKE '%" & strTerm(4) & "%'))"

        'SQL文の生成
        MakeBaseSQL()

    End Sub

End Module
