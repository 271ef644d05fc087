' Fills the form's preview area for the record picked in the result grid, and keeps that grid's
' selection in step with the preview. When the current cell or the data source changes, the grid
' handlers call ShowCurrentPreview. DispPreView first blanks every preview control through
' ClearPreview and then loads one row from the preview query. It fills the body text only when
' full-text preview mode is "normal" and the record's data entry is set, and then marks the search
' keyword. The text-file helpers and IsDataSetup look up the strctMySubject.sDataDir entry by year
' minus 2000.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
#Region "定数・変数"

#End Region
#Region "データ"
    ''' <summary>
    ''' Blanks every preview control so that a query that finds no row, or fails, leaves no text
    ''' from the previous record on screen.
    ''' </summary>
    Private Sub ClearPreview()
        '-----------------------------------------------
        ' コントロール消去：2010.03.31
        '  　                            （検索の都度実施）
        '-----------------------------------------------
        'プレビュータイトル
        txtPreTitle.Text = ""
        '簡約表示
        rtxtKaniHyouji.Text = ""
        ' Resetting Keyword as well as Text removes the earlier highlight term, so a later
        ' ShowKeyword cannot mark a stale word.
        rtxtKaniHyouji.Keyword = "" 'キーワードクリア
        '指示文
        txtNittei.Text = ""
        '学部名
        txtGakubu.Text = ""
        '難易度名
        txtNanido.Text = ""
        '解答スタイル名
        txtKaitoHousiki.Text = ""
        '分類１
        txtBunrui1.Text = ""
        '分類２
        txtBunrui2.Text = ""
        '分類３
        txtBunrui3.Text = ""
        '分類４
        txtBunrui4.Text = ""
        '分類５
        txtBunrui5.Text = ""
        '分類６
        txtBunrui6.Text = ""
        '分類７
        txtBunrui7.Text = ""
        '分類８
        txtBunrui8.Text = ""
        '備考
        txtBikou.Text = ""
        'メモ
        txtMemo.Text = ""
    End Sub

    '****************************************************************
    ' 関数名 : DispPreView
    '
    ' 機能 :    プレビューの表示を行う関数
    '
    '             ＊＊注意 条件を変えた場合この関数の内容も修正すること＊＊
    '           ＊＊**************************************************＊＊
    '
    '
    ' 引数 : iFileID        I   Integer：クリックした領域のFileID
    '           iDaimonID      I   Integer：クリックした領域のDaimonID
    '
    ' 戻り値 : なし
    '
    ' 機能説明 : * クリックしたイベントでのデータを元に問題のプレビューを表示するための関数。
    '           * フィールドは以下の項目。
    '                       DaimonNo
    '                       NitteiInfo
    '                       GakubuInfo
    '                       NanidoName
    '                       KaihouName
    '                       BunruiName1〜7
    '                       MainMemo    備考
    '                       MemoInfo    メモ
    '****************************************************************
    Private Sub DispPreView(ByVal iFileID As Integer, ByVal iDaimonID As Integer)
        '-----------------------------------------------------------
        '変更：フィールド番号修正（新規追加に伴うもの） 2007.07.02
        '必要：解答タイプを条件分岐で表示している処理を削除
        '-----------------------------------------------------------
        Try
            'プレビュー用カラムの削除

            Call ClearPreview()

            ' Fill opens this connection itself when it is closed and closes it again afterwards,
            ' so the explicit Close below finds it already closed.
            Dim oDBConn As New System.Data.OleDb.OleDbConnection
            oDBConn.ConnectionString = CreateDBConnStr()

            '宣言
            Dim ds_PreView As New DataSet("ds_PreView")
            ' Both key values are bound as OLE DB positional "?" parameters, so no value is
            ' concatenated into the SQL text.
            Dim SQL As String

            ' The code below reads the result only by column position, from 0 to 17, because the
            ' eight BunruiName columns share one name; adding or reordering a column here shifts
            ' every oDataRow index below.
            SQL = "SELECT "
            SQL &= "MainIndex.DaimonNo,"
            SQL &= "FileIndex.NitteiInfo,"
            SQL &= "FileIndex.GakubuInfo,"
            SQL &= "NanidoIndex.NanidoName,"
            SQL &= "KaihouIndex.KaihouName,"
            SQL &= "BunruiIndex.BunruiName,"
            SQL &= "BunruiIndex_1.BunruiName,"
            SQL &= "BunruiIndex_2.BunruiName,"
            SQL &= "BunruiIndex_3.BunruiName,"
            SQL &= "BunruiIndex_4.BunruiName,"
            SQL &= "BunruiIndex_5.BunruiName,"
            SQL &= "BunruiIndex_6.BunruiName,"
            SQL &= "BunruiIndex_7.BunruiName,"
            SQL &= "MainIndex.MainMemo,"
            SQL &= "FileIndex.NyushiInfo,"
            SQL &= "MainIndex.ExamText,"
            SQL &= "MainIndex.ExtraMemo,"
            SQL &= "UnivName "
            SQL &= "FROM preView "
            SQL &= "WHERE MainIndex.FileID=?"
            SQL &= "  AND MainIndex.DaimonID=?"

            'DataAdapter
            Dim oRSAdapter = New System.Data.OleDb.OleDbDataAdapter(SQL, oDBConn)
            ' OLE DB binds "?" markers by order, not by name, so FileID must be added before
            ' DaimonID to match the WHERE clause.
            oRSAdapter.SelectCommand.Parameters.AddWithValue("?", iFileID)
            oRSAdapter.SelectCommand.Parameters.AddWithValue("?", iDaimonID)
            Dim t_PreView As DataTable

            Dim iCount As Integer
            Dim oDataRow As DataRow
            '新規
            oRSAdapter.Fill(ds_PreView, "t_PreView")
            t_PreView = ds_PreView.Tables("t_PreView")
            ' With no matching row nothing is filled, and the controls stay blank from
            ' ClearPreview.
            iCount = t_PreView.Rows.Count
            ' Only the first row is used. Appending "" turns DBNull into an empty string before it
            ' goes into Text.
            If iCount > 0 Then

                '値取得
                oDataRow = t_PreView.Rows(0)
                '指示文
                txtNittei.Text = oDataRow(1) & ""
                '学部名
                txtGakubu.Text = oDataRow(2) & ""
                '難易度名
                txtNanido.Text = oDataRow(3) & ""
                '解答スタイル名
                txtKaitoHousiki.Text = oDataRow(4) & ""
                '分類１
                txtBunrui1.Text = oDataRow(5) & ""
                '分類２
                txtBunrui2.Text = oDataRow(6) & ""
                '分類３
                txtBunrui3.Text = oDataRow(7) & ""
                '分類４
                txtBunrui4.Text = oDataRow(8) & ""
                '分類５
                txtBunrui5.Text = oDataRow(9) & ""
                '分類６
                txtBunrui6.Text = oDataRow(10) & ""
                '分類７
                txtBunrui7.Text = oDataRow(11) & ""

                '20131022 匿名解答追加
                txtBunrui8.Text = oDataRow(12) & ""


                'メモ
                txtMemo.Text = Trim(oDataRow(13) & "")

                'プレビュータイトル
                txtPreTitle.Text = oDataRow(0) & " " & oDataRow(17)

                '備考
                txtBikou.Text = oDataRow(16) & ""


                ' The mode check ignores case. In any other mode the body text and keyword stay
                ' blank.
                If strctMySubject.sZenbunKensakuPreView.ToLower = "normal" Then
                    'キーワード[簡約表示]
                    If Trim(oDataRow(15) & "") = "" Then
                        rtxtKaniHyouji.Keyword = "" 'キーワードクリア
                    Else
                        '免責IDの判別
                        Dim sMensekiID As String
                        ' The first character of DaimonNo chooses the sDataDir entry to test: A to
                        ' H map to entries 0 to 7, and J to N map to 8 to 12. For example, "K…"
                        ' checks entry 9. A code starting with I, or with any letter not listed,
                        ' falls through to the Else branch.
                        sMensekiID = oDataRow(0) & ""
                        sMensekiID = sMensekiID.Substring(0, 1)

                        ' In VB, And binds tighter than Or, so each letter is paired only with its
                        ' own entry; the body is shown when the matching entry is not empty.
                        If sMensekiID = "N" And strctMySubject.sDataDir(12) <> "" Or _
                            sMensekiID = "M" And strctMySubject.sDataDir(11) <> "" Or _
                            sMensekiID = "L" And strctMySubject.sDataDir(10) <> "" Or _
                            sMensekiID = "K" And strctMySubject.sDataDir(9) <> "" Or _
                            sMensekiID = "J" And strctMySubject.sDataDir(8) <> "" Or _
                            sMensekiID = "H" And strctMySubject.sDataDir(7) <> "" Or _
                            sMensekiID = "G" And strctMySubject.sDataDir(6) <> "" Or _
                            sMensekiID = "F" And strctMySubject.sDataDir(5) <> "" Or _
                            sMensekiID = "E" And strctMySubject.sDataDir(4) <> "" Or _
                            sMensekiID = "D" And strctMySubject.sDataDir(3) <> "" Or _
                            sMensekiID = "C" And strctMySubject.sDataDir(2) <> "" Or _
                            sMensekiID = "B" And strctMySubject.sDataDir(1) <> "" Or _
                            sMensekiID = "A" And strctMySubject.sDataDir(0) <> "" Then
                            '簡約表示
                            rtxtKaniHyouji.Text = oDataRow(15) & ""
                            ' Runs after the text is assigned, because the highlight works on the
                            ' text that is already loaded.
                            Call HilightKeyword()
                        Else
                            ' The record's data entry is empty, so the body text and its highlight
                            ' are both cleared.
                            rtxtKaniHyouji.Text = ""
                            rtxtKaniHyouji.Keyword = "" 'キーワードクリア
                        End If
                    End If
                End If
            End If
            'DBクローズ
            oDBConn.Close()

        Catch ex As Exception
            ' Inside the Catch, Err.Number and Err.Description come from the caught exception;
            ' Chr(13) & Chr(10) puts them on separate lines.
            MessageBox.Show("(DispPreView)エラー番号：" & Err.Number & Chr(13) & Chr(10) & Err.Description, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Takes the current search-tree entry and pulls out the keyword that sits between the prefix
    ''' "&gt;" &amp; STR_TREEFREEMONDAI and a closing "]". For example, with a 5-character prefix
    ''' and a 9-character entry, Mid(…, 6, 3) returns characters 6 to 8. An entry no longer than
    ''' prefix plus "]" leaves Keyword unchanged.
    ''' </summary>
    Private Sub HilightKeyword()
        ' Exceptions are swallowed, so a failed highlight never stops the preview from showing.
        Try
            Dim strKeyword As String
            strKeyword = pv_sSTColumn(pb_iSearchTreeIndex)
            With rtxtKaniHyouji
                If Len(">" & STR_TREEFREEMONDAI & "]") < strKeyword.Length Then
                    If VB.Left(strKeyword, Len(">" & STR_TREEFREEMONDAI)) = ">" & STR_TREEFREEMONDAI And VB.Right(strKeyword, Len("]")) = "]" Then
                        .Keyword = Mid(strKeyword, Len(">" & STR_TREEFREEMONDAI) + 1, strKeyword.Length - Len(">" & STR_TREEFREEMONDAI & "]"))
                        .ShowKeyword()
                    Else
                        .Keyword = ""   'キーワードクリア
                    End If
                End If
            End With
        Catch ex As Exception

        Finally
            ' Runs on every path and clears the undo history, so the user cannot undo back to the
            ' text as it was before the load.
            rtxtKaniHyouji.ClearUndo()
        End Try
    End Sub

    ''' <summary>
    ''' Builds sDataDir(year − 2000) &amp; "\TXT\" &amp; first four characters &amp; "\" &amp; name
    ''' &amp; ".TXT". For example, "ABCD0001" gives …\TXT\ABCD\ABCD0001.TXT. Dir returns "" when no
    ''' such file exists.
    ''' </summary>
    Private Function ExistText(ByVal sFileName As String) As Boolean
        Dim sYearDir As String      'FILE-MANAGER\BIN配下の年度
        Dim sPrivateDir As String
        Dim sDir As String

        Dim sTextDir As String

        'ファイル名（XXX.txt)が入力されていない場合、エラーとする
        If Trim(sFileName) = "" Then
            ' A blank or all-space name returns False before GetYearByFileName is called.
            Return False
        End If

        sPrivateDir = VB.Left(sFileName, 4)

        sTextDir = "\TXT\"

        sYearDir = strctMySubject.sDataDir(GetYearByFileName(sFileName) - 2000)

        sDir = sYearDir & sTextDir & sPrivateDir & "\" & sFileName & ".TXT"

        'ファイルの存在確認を行う
        If Dir(sDir) <> "" Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Uses the same path rule as ExistText and appends each line of the file to rtxtKaniHyouji
    ''' with CRLF between lines. Text already in the box is kept, and the first line is joined after
    ''' a CRLF.
    ''' </summary>
    Private Sub ReadText(ByVal sFileName As String)
        Dim sYearDir As String      'FILE-MANAGER\BIN配下の年
        Dim sPrivateDir As String
        Dim sDir As String

        Dim sTextDir As String

        'ファイル名（XXX.txt)が入力されていない場合、エラーとする
        If Trim(sFileName) = "" Then
            Exit Sub
        End If

        sPrivateDir = VB.Left(sFileName, 4)

        sTextDir = "\TXT\"

        sYearDir = strctMySubject.sDataDir(GetYearByFileName(sFileName) - 2000)

        Dim sr As System.IO.StreamReader

        Dim strLine As String

        sDir = sYearDir & sTextDir & sPrivateDir & "\" & sFileName & ".TXT"

        'ファイルの存在確認を行う
        If Dir(sDir) <> "" Then
            ' Encoding.Default reads the file in the system ANSI code page.
            sr = New System.IO.StreamReader(sDir, System.Text.Encoding.Default)

            strLine = sr.ReadLine()

            ' ReadLine returns Nothing at end of file, and TypeOf Nothing Is Object is False, so
            ' the loop stops there.
            Do While TypeOf strLine Is Object

                If rtxtKaniHyouji.Text = "" Then
                    rtxtKaniHyouji.Text = strLine
                Else
                    rtxtKaniHyouji.Text = rtxtKaniHyouji.Text & Chr(13) & Chr(10) & strLine
                End If

                strLine = sr.ReadLine()
            Loop

            sr.Close()
        End If
    End Sub
#End Region
#Region "結果・プレビュー"
    ''' <summary>
    ''' Shows the 1-based current row number and the preview for the grid's current row. It does
    ''' nothing while pv_bMultiRowAccessed is set.
    ''' </summary>
    Private Sub dgResult_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgResult.CurrentCellChanged
        'はしご対応
        'プレビュー表示対象となる表記年をオンリーワンで選択された行のみにする
        'して、複数行選択されたときはプレビュー対象を初期化する

        Try
            'VBPのCurrentCellChanged内からRowSelected,RowDeSelectedイベント前後に発生する
            'DeSelect後、Select前にパブリックのグリッド変数をNothingにすることで対応する

            If pv_bMultiRowAccessed Then
                Exit Sub
            End If

            '2019.02.27 Col変更のため修正
            Const iColumnMemo As Integer = 21
            ' Moves the cursor back to column 0 of the same row when it lands to the right of
            ' column 21.
            If iColumnMemo < dgResult.CurrentCell.ColumnNumber Then
                dgResult.CurrentCell = New DataGridCell(dgResult.CurrentCell.RowNumber, 0)
            End If

            ' Option Strict Off lets the Integer be assigned to Text.
            txtRecCount.Text = dgResult.CurrentCell.RowNumber + 1
            Call grdResultActive()

            Call ShowCurrentPreview(dgResult, IsOtherSelectedResult(dgResult.CurrentCell.RowNumber))

        Catch ex As Exception
            MessageBox.Show("frmMain:dgResult_CurrentCellChanged：" & Err.Number & Chr(13) & Chr(10) & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub


    ''' <summary>
    ''' Clears pv_grdPrevDataBef and pv_iPrevRowBef so that nothing stored for the old data source
    ''' carries over, then shows the preview for the new source's current row.
    ''' </summary>
    Private Sub dgResult_DataSourceChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgResult.DataSourceChanged
        Try

            pv_grdPrevDataBef = Nothing
            pv_iPrevRowBef = 0

            txtRecCount.Text = dgResult.CurrentCell.RowNumber + 1

            Call ShowCurrentPreview(dgResult, IsOtherSelectedResult(dgResult.CurrentCell.RowNumber))

        Catch ex As Exception
            MessageBox.Show("frmMain:dgResult_DataSourceChanged：" & Err.Number & Chr(13) & Chr(10) & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reselects the current row on every repaint so the highlight stays visible; errors such as
    ''' having no current row are ignored.
    ''' </summary>
    Private Sub dgResult_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles dgResult.Paint
        Try
            dgResult.Select(dgResult.CurrentCell.RowNumber)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub dgResult_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgResult.KeyDown
        '************************************************
        '変更：2010.12.09
        '目的：DataGridでdeleteキーを押すことでクリアされてしまわないよう抑制
        '************************************************
        Try
            ' Marking Delete as handled stops the DataGrid from clearing the cell.
            If e.KeyCode = Keys.Delete Then
                e.Handled = True
            End If
        Catch ex As Exception
            MessageBox.Show("frmMain:dgResult_KeyDown：" & Err.Number & Chr(13) & Chr(10) & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Returns False only when iYear is between 2000 and 2012 and its sDataDir(iYear − 2000) entry
    ''' is blank after Trim. For example, 2005 with a blank entry 5 returns False, while 2013 always
    ''' returns True. iYear is passed ByRef but is never changed.
    ''' </summary>
    Private Function IsDataSetup(ByRef iYear As Integer) As Boolean
        'データの有無を返す
        If (iYear = 2012 And Trim(strctMySubject.sDataDir(12)) = "") Or _
            (iYear = 2011 And Trim(strctMySubject.sDataDir(11)) = "") Or _
            (iYear = 2010 And Trim(strctMySubject.sDataDir(10)) = "") Or _
            (iYear = 2009 And Trim(strctMySubject.sDataDir(9)) = "") Or _
            (iYear = 2008 And Trim(strctMySubject.sDataDir(8)) = "") Or _
            (iYear = 2007 And Trim(strctMySubject.sDataDir(7)) = "") Or _
            (iYear = 2006 And Trim(strctMySubject.sDataDir(6)) = "") Or _
            (iYear = 2005 And Trim(strctMySubject.sDataDir(5)) = "") Or _
            (iYear = 2004 And Trim(strctMySubject.sDataDir(4)) = "") Or _
            (iYear = 2003 And Trim(strctMySubject.sDataDir(3)) = "") Or _
            (iYear = 2002 And Trim(strctMySubject.sDataDir(2)) = "") Or _
            (iYear = 2001 And Trim(strctMySubject.sDataDir(1)) = "") Or _
            (iYear = 2000 And Trim(strctMySubject.sDataDir(0)) = "") Then
            Return False
        End If
        Return True
    End Function
End Class
