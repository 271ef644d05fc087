' Handles the context-menu commands for the dgResult and dgWel grids and keeps a header-only grid,
' grdSearchTree, whose column headers form a chain of chosen items. The menu handlers play a sound
' and then do one of two things: set column 0 of the right-clicked row or of every selected row,
' or open PDF, text or word-processor files for the grid when it has records. The search tree
' stores its header texts in pv_sSTColumn, whose indexes match the column mapping names "0", "1"
' and so on. pb_iSearchTreeIndex marks the last column that is shown. InitSearchTree must run
' first, because it builds the DataSet and table style that AddSearchTree, SetColorSearchTree and
' IsExistSearchTree read back. Each width change ends in ResizeSearchTree, which makes room for a
' horizontal scroll bar and then runs keyword highlighting again.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "定数定義"

#End Region

#Region "クラス変数定義"
#End Region

#Region "コントロール"
#End Region

    Private Sub conMenuResult_TrayIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuResult_TrayIn.Click
        Try
            ' サウンド再生
            Call PlaySound("Type.wav")
            ' Rows are addressed through pv_sMouseDownRow, the row the menu opened on, not the
            ' current cell. A row whose column 2 does not equal pv_sHensyu_Exist is refused before
            ' any file check.
            If GetStringFromDataGrid(dgResult, CInt(pv_sMouseDownRow), 2) <> pv_sHensyu_Exist Then
                MessageBox.Show("編集なしの問題はテストトレイに入れられません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Passing True as the third argument makes DispWpFile report whether the
            ' word-processor file exists. A False result stops here, so SetTestTrayFromResult is
            ' called only after both checks have passed.
            If DispWpFile(False, dgResult, True, False) = False Then
                MessageBox.Show("ワープロファイルが参照先にないためテストトレイに入れられません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Call SetTestTrayFromResult(CInt(pv_sMouseDownRow))
            ' Moves the grid selection from the current row to the right-clicked row, so the row
            ' that looks selected is the one just added.
            dgResult.UnSelect(dgResult.CurrentRowIndex)
            dgResult.Select(CInt(pv_sMouseDownRow))
        Catch ex As Exception
            MessageBox.Show("(conMenuResult_TrayIn_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    Private Sub conMenuResult_CheckOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuResult_CheckOn.Click
        Try
            ' Sets the check value in column 0 of the row the menu opened on. A row index that
            ' can't be converted or is out of range ends in the error box rather than being raised
            ' to the caller.
            dgResult.Item(CInt(pv_sMouseDownRow), 0) = True
        Catch ex As Exception
            MessageBox.Show("(conMenuResult_CheckOn_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    Private Sub conMenuResult_CheckOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuResult_CheckOff.Click
        Try
            dgResult.Item(CInt(pv_sMouseDownRow), 0) = False
        Catch ex As Exception
            MessageBox.Show("(conMenuResult_CheckOff_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    Private Sub conMenuResult_AllCheckOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuResult_AllCheckOn.Click
        Try
            Dim vColumn As Object
            Dim vRow As Object
            Dim i As Integer
            Dim k As Integer

            '複数項目アクセス中にする（イベント抑止）
            pv_bMultiRowAccessed = True

            ' The flag set above is cleared in Finally, so it can't stay True after an exception
            ' thrown inside this block.
            With dgResult
                'カーソルの位置を保持
                .SuspendLayout()
                vRow = .CurrentCell.RowNumber
                vColumn = .CurrentCell.ColumnNumber


                ' k is the row count of the binding's CurrencyManager. For example, with 5 bound
                ' rows where rows 1 and 3 are selected, only cells (1,0) and (3,0) are set to
                ' True, and the other rows keep their values.
                k = .BindingContext(.DataSource, .DataMember).Count
                For i = 0 To k - 1
                    If .IsSelected(i) Then
                        .Item(i, 0) = True
                    End If
                Next

                'カーソルの位置を元に戻す
                .CurrentCell = New DataGridCell(vRow, vColumn)
                ' Layout resumes only after the saved current cell has been restored, so the
                ' cursor ends on the same cell it started on.
                .ResumeLayout()
            End With

        Catch ex As Exception
            MessageBox.Show("(conMenuResult_AllCheckOn_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        Finally
            '複数項目アクセス処理を解除する（イベント抑止解除）
            pv_bMultiRowAccessed = False
        End Try
    End Sub

    Private Sub conMenuResult_AllCheckOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuResult_AllCheckOff.Click
        Try
            Dim vColumn As Object
            Dim vRow As Object
            Dim i As Integer
            Dim k As Integer

            '複数項目アクセス中にする（イベント抑止）
            pv_bMultiRowAccessed = True

            With dgResult
                'カーソルの位置を保持
                .SuspendLayout()
                vRow = .CurrentCell.RowNumber
                vColumn = .CurrentCell.ColumnNumber


                ' Same loop as the check-on handler, but it writes False. Rows that are not
                ' selected are left as they were.
                k = .BindingContext(.DataSource, .DataMember).Count
                For i = 0 To k - 1
                    If .IsSelected(i) Then
                        .Item(i, 0) = False
                    End If
                Next

                'カーソルの位置を元に戻す
                .CurrentCell = New DataGridCell(vRow, vColumn)
                .ResumeLayout()
            End With

        Catch ex As Exception
            MessageBox.Show("(conMenuResult_AllCheckOff_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        Finally
            '複数項目アクセス処理を解除する（イベント抑止解除）
            pv_bMultiRowAccessed = False
        End Try
    End Sub

    Private Sub conMenuResult_PDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuResult_PDF.Click
        ' サウンド再生
        Call PlaySound("Type.wav")
        ' Skipping an empty grid keeps DispFile from running when there is no row to read a file
        ' from.
        If GetRecordsCount(dgResult) > 0 Then
            Call DispFile("PDF", dgResult, False)
        End If
    End Sub

    Private Sub conMenuResult_Text_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuResult_Text.Click
        ' サウンド再生
        Call PlaySound("Type.wav")
        If GetRecordsCount(dgResult) > 0 Then
            Call DispTxtFile(dgResult, False)
        End If
    End Sub


    Private Sub conMenuResult_WpTan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuResult_WpTan.Click
        ' サウンド再生
        Call PlaySound("Type.wav")
        If GetRecordsCount(dgResult) > 0 Then
            ' The only difference between this handler and the WpAll one is the first argument to
            ' DispWpFile: False here and True there.
            Call DispWpFile(False, dgResult, False, False)
        End If
    End Sub

    Private Sub conMenuResult_WpAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuResult_WpAll.Click
        ' サウンド再生
        Call PlaySound("Type.wav")
        If GetRecordsCount(dgResult) > 0 Then
            Call DispWpFile(True, dgResult, False, False)
        End If
    End Sub

    Private Sub conMenuTray_TrayDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuTray_TrayDel.Click
        '#761(SPようQA～)
    End Sub

    Private Sub conMenuTray_PDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuTray_PDF.Click
        ' サウンド再生
        Call PlaySound("Type.wav")
        ' The tray handlers from here on match the result-grid handlers, except that they act on
        ' dgWel.
        If GetRecordsCount(dgWel) > 0 Then
            Call DispFile("PDF", dgWel, False)
        End If
    End Sub

    Private Sub conMenuTray_Text_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuTray_Text.Click
        ' サウンド再生
        Call PlaySound("Type.wav")
        If GetRecordsCount(dgWel) > 0 Then
            Call DispTxtFile(dgWel, False)
        End If
    End Sub

    Private Sub conMenuTray_WpTan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuTray_WpTan.Click
        ' サウンド再生
        Call PlaySound("Type.wav")
        If GetRecordsCount(dgWel) > 0 Then
            Call DispWpFile(False, dgWel, False, False)
        End If
    End Sub

    Private Sub conMenuTray_WpAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuTray_WpAll.Click
        ' サウンド再生
        Call PlaySound("Type.wav")

        If GetRecordsCount(dgWel) > 0 Then
            Call DispWpFile(True, dgWel, False, False)
        End If
    End Sub

    Private Sub conMenuTray_AllCheckOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuTray_AllCheckOn.Click
        Try
            Dim vColumn As Object
            Dim vRow As Object
            Dim i As Integer
            Dim k As Integer

            ' Uses the same selected-row loop as the dgResult version, but does not set
            ' pv_bMultiRowAccessed around the writes.
            With dgWel
                'カーソルの位置を保持
                .SuspendLayout()
                vRow = .CurrentCell.RowNumber
                vColumn = .CurrentCell.ColumnNumber


                k = .BindingContext(.DataSource, .DataMember).Count
                For i = 0 To k - 1
                    If .IsSelected(i) Then
                        .Item(i, 0) = True
                    End If
                Next

                'カーソルの位置を元に戻す
                .CurrentCell = New DataGridCell(vRow, vColumn)
                .ResumeLayout()
            End With

        Catch ex As Exception
            MessageBox.Show("(conMenuTray_AllCheckOn_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    Private Sub conMenuTray_AllCheckOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuTray_AllCheckOff.Click
        Try
            Dim vColumn As Object
            Dim vRow As Object
            Dim i As Integer
            Dim k As Integer

            With dgWel
                'カーソルの位置を保持
                .SuspendLayout()
                vRow = .CurrentCell.RowNumber
                vColumn = .CurrentCell.ColumnNumber


                ' k comes from the binding's row count, so each bound row of dgWel is tested with
                ' IsSelected. Only selected rows are changed.
                k = .BindingContext(.DataSource, .DataMember).Count
                For i = 0 To k - 1
                    If .IsSelected(i) Then
                        .Item(i, 0) = False
                    End If
                Next

                'カーソルの位置を元に戻す
                .CurrentCell = New DataGridCell(vRow, vColumn)
                .ResumeLayout()
            End With

        Catch ex As Exception
            MessageBox.Show("(conMenuTray_AllCheckOff_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    ''' <summary>検索ツリー初期化</summary>
    ''' <remarks>List目次項目作成後に呼び出す</remarks>
    Private Sub InitSearchTree()
        Dim sDTSearchTree As New DataSet
        Dim dtSearchTree As System.Data.DataTable
        Dim sStyleSearchTree As DataGridTableStyle
        Dim sGrbStyle As DataGridColumnStyle
        Dim grfBuf As Graphics

        'DataSet Table 設定
        dtSearchTree = sDTSearchTree.Tables.Add("T_SrchTree")

        ' This Graphics object is used only to measure header text. It is disposed once the single
        ' column style has been sized.
        grfBuf = Me.grdSearchTree.CreateGraphics()

        'sGrbStyle setting
        sStyleSearchTree = New DataGridTableStyle
        With sStyleSearchTree
            ' The DataGrid applies a table style only when its MappingName equals the bound table
            ' name, so this must stay the same as the name passed to SetDataBinding.
            .MappingName = "T_SrchTree"             'dtSearchTreeのテーブル名前と同じ
            .RowHeadersVisible = False              '行ヘッダー非表示
            .HeaderBackColor = SystemColors.Window  '列ヘッダー背景色
            .HeaderForeColor = Color.Blue           '列ヘッダー文字色
            .HeaderFont = New Font("MS UI Gothic", 9, FontStyle.Underline)    '列ヘッダーフォント とリンク書式
            .GridLineStyle = DataGridLineStyle.None  'セパレータ表示
            .AllowSorting = False
        End With

        'sSTColumn 全レコードのみ
        ReDim pv_sSTColumn(0)
        ' Index 0 is the fixed first entry, STR_ALLRECORDS. AddSearchTree appends later entries
        ' after it.
        pv_sSTColumn(0) = STR_ALLRECORDS

        With sStyleSearchTree.GridColumnStyles     'テキストボックス
            sGrbStyle = New DataGridTextBoxColumn
            With sGrbStyle
                .MappingName = "0"                  'dataGridTableStyleCurStyleTBColumn1のテーブルカラム
                .HeaderText = pv_sSTColumn(0)
                ' The width is the measured header text plus APPEND_ITEMWIDTH of padding.
                ' MeasureString returns a Single, which Option Strict Off converts to the Integer
                ' width without an explicit cast.
                .Width = grfBuf.MeasureString(pv_sSTColumn(0), Me.grdSearchTree.HeaderFont).Width + APPEND_ITEMWIDTH
                .ReadOnly = True

            End With
            .Add(sGrbStyle)
        End With
        grfBuf.Dispose()

        'dataGridにtableStyleRuisekiDataStyleを登載
        With Me.grdSearchTree
            .TableStyles.Clear()
            .TableStyles.Add(sStyleSearchTree)

            'データをセット
            .DataBindings.Clear()
            ' The table is bound before its column "0" is added. No rows are added here, so the
            ' grid shows only the header strip that carries the item names.
            .SetDataBinding(sDTSearchTree, "T_SrchTree")
        End With

        'データセPb_iSearchTreeIndex項目列
        With dtSearchTree
            .Columns.Add("0", System.Type.GetType("System.String"))
            .Columns.Item(0).ReadOnly = True
        End With

        'ボタン表示制御初期化
        pb_iSearchTreeIndex = 0
        ' With index 0, only column 0 keeps a width. pv_sNowJK is set to "", which is also what
        ' GetSearchTreeJK returns at index 0.
        SetColorSearchTree(pb_iSearchTreeIndex)
        pv_sNowJK = ""
        ResizeSearchTree()

    End Sub

    ''' <summary>検索ツリー初表示変更</summary>
    ''' <remarks>検索条件リサイズ・のときに呼び出す</remarks>
    Private Sub ResizeSearchTree()
        Try
            ' A base height of 0 or less skips the resize. Otherwise the panel height is the base
            ' plus the scroll bar height when one is showing: for example, a base of 20 and a
            ' 17-pixel bar give 37, and 20 when the bar is hidden.
            If 0 < pv_iSearchTreeBaseHeight Then
                With Me.grdSearchTree
                    Me.PanelSearchTreeBase.Height = pv_iSearchTreeBaseHeight + IIf(.HScrollBarVisible = True, .HScrollBarHeight, 0)
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("frmMain:ResizeSearchTree：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Sits outside the Try, so highlighting runs even when sizing failed and showed an error.
        Call HilightKeyword()
    End Sub

    ''' <summary>検索ツリー項目存在判断</summary>
    ''' <returns>bool 存在=true</returns>
    ''' <remarks>List目次項目クリック時に呼ばれるFN</remarks>
    Private Function IsExistSearchTree(ByVal sItem As String) As Boolean
        Dim iIdx As Integer
        Dim bRet As Boolean = False

        Try
            With Me.grdSearchTree
                Dim dsDBSearchTree As DataSet = .DataSource
                Dim dtDBTree As DataTable = dsDBSearchTree.Tables(.DataMember)

                'lb_iSearchTreeIndex により処理分け
                If 0 < pb_iSearchTreeIndex Then

                    ' A match needs equal text and a nonzero width. Entries after
                    ' pb_iSearchTreeIndex were set to width 0 by SetColorSearchTree, so they don't
                    ' count. For example, with entries {all, "A", "B"} and index 1, "A" gives True
                    ' and "B" gives False.
                    For iIdx = LBound(pv_sSTColumn) To UBound(pv_sSTColumn)
                        '項目名が一致し、幅が0でない
                        If pv_sSTColumn(iIdx) = sItem And 0 < .TableStyles(0).GridColumnStyles(CStr(iIdx)).Width Then
                            bRet = True
                            Exit For
                        End If
                    Next

                End If
            End With
        Catch ex As Exception
            MessageBox.Show("frmMain:IsExistSearchTree：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return bRet

    End Function

    ''' <summary>検索ツリー「選択したら色」設定変更</summary>
    ''' <remarks>検索ツリーリサイズ・のときに呼び出す</remarks>
    Private Sub SetColorSearchTree(ByVal iItemIndex As Integer)
        Dim iIdx As Integer
        Dim grfBuf As Graphics
        Try
            With Me.grdSearchTree

                grfBuf = Me.grdSearchTree.CreateGraphics()

                ' Each entry is looked up by its index as a string, so every index in pv_sSTColumn
                ' needs a column style with that mapping name, or the lookup fails and the error
                ' box appears.
                For iIdx = LBound(pv_sSTColumn) To UBound(pv_sSTColumn)
                    ' For example, with three entries and iItemIndex 1, columns 0 and 1 are
                    ' measured again and column 2 is set to width 0, which hides it without
                    ' removing it.
                    If iIdx > iItemIndex Then
                        '超えた分は切る
                        .TableStyles(0).GridColumnStyles(CStr(iIdx)).Width = 0
                    Else
                        .TableStyles(0).GridColumnStyles(CStr(iIdx)).Width = grfBuf.MeasureString(pv_sSTColumn(iIdx), Me.grdSearchTree.HeaderFont).Width + APPEND_ITEMWIDTH
                    End If
                Next

            End With
        Catch ex As Exception
            MessageBox.Show("frmMain:SetColorSearchTree：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The Graphics object is disposed in Finally so it is released even when a style
            ' lookup throws.
            If grfBuf IsNot Nothing Then grfBuf.Dispose()
        End Try
    End Sub

    ''' <summary>検索ツリー項目追加</summary>
    ''' <remarks>List目次項目クリック時に呼ばれるFN</remarks>
    Private Sub AddSearchTree(ByVal sItem As String)
        Dim iIdx As Integer
        Dim dsDBSearchTree As DataSet
        Dim dtDBTree As DataTable
        Dim grfBuf As Graphics
        Dim Column As DataGridColumnStyle
        Dim tableStyleRuiseki As DataGridTableStyle

        Try
            With Me.grdSearchTree

                dsDBSearchTree = .DataSource
                dtDBTree = dsDBSearchTree.Tables(.DataMember)

                'objGraphicsがから
                grfBuf = Me.grdSearchTree.CreateGraphics()

                'sGrbStyle setting
                tableStyleRuiseki = New DataGridTableStyle
                With tableStyleRuiseki
                    .MappingName = "T_SrchTree"             'dtSearchTreeのテーブル名前と同じ
                    .RowHeadersVisible = False              '行ヘッダー非表示
                    .HeaderBackColor = SystemColors.Window  '列ヘッダー背景色
                    .HeaderForeColor = Color.Blue           '列ヘッダー文字色
                    .HeaderFont = New Font("MS UI Gothic", 9, FontStyle.Underline)    '列ヘッダーフォント とリンク書式
                    .GridLineStyle = DataGridLineStyle.None  'セパレータ表示
                    .AllowSorting = False
                End With

                'pb_iSearchTreeIndex によりデータセット追加処理分け
                With dtDBTree
                    ' Columns from pb_iSearchTreeIndex onward are removed from the end backwards,
                    ' then a single column named after that index is added. For example, at index
                    ' 2 with columns "0" to "3", it removes "3" and "2" and adds "2" again. The
                    ' Integer name is converted to a string under Option Strict Off.
                    If 0 < pb_iSearchTreeIndex Then
                        '単純・累積モード

                        '追加の最後になるまで消す
                        For iIdx = .Columns.Count - 1 To pb_iSearchTreeIndex Step -1
                            .Columns.RemoveAt(iIdx)
                        Next

                        'データームset
                        .Columns.Add(pb_iSearchTreeIndex, System.Type.GetType("System.String"))   'Nullも有り得るため
                    Else
                        'データセPb_iSearchTreeIndex項目列
                        .Columns.Add("1", System.Type.GetType("System.String"))
                    End If

                    'sSTColumn setting
                    ReDim Preserve pv_sSTColumn(pb_iSearchTreeIndex)
                    ' ReDim Preserve sizes the array to pb_iSearchTreeIndex + 1 entries, which
                    ' drops any later items, and sItem becomes the last entry. At index 0 this
                    ' replaces the STR_ALLRECORDS entry.
                    pv_sSTColumn(pb_iSearchTreeIndex) = sItem
                    '読み込み専用にする
                    .Columns.Item(pb_iSearchTreeIndex).ReadOnly = True

                End With

                'テーブルカラムを追加
                For iIdx = LBound(pv_sSTColumn) To UBound(pv_sSTColumn)
                    ' A new text column is built for each entry, and its mapping name is the index
                    ' converted to a string. That keeps the styles lined up with the table columns
                    ' named by the same numbers.
                    Column = New DataGridTextBoxColumn
                    With Column
                        .MappingName = iIdx
                        .HeaderText = pv_sSTColumn(iIdx)
                        .Width = grfBuf.MeasureString(pv_sSTColumn(iIdx), Me.grdSearchTree.HeaderFont).Width + APPEND_ITEMWIDTH
                        .ReadOnly = True

                    End With
                    tableStyleRuiseki.GridColumnStyles.Add(Column)
                Next

                'dataGridにtableStyleRuisekiDataStyleを登載
                .TableStyles.Clear()
                ' The new style replaces the old one completely, so widths from earlier calls are
                ' discarded before SetColorSearchTree sets them again.
                .TableStyles.Add(tableStyleRuiseki)

                'ボタン表示制御初期化
                SetColorSearchTree(pb_iSearchTreeIndex)
                ' Computed after pv_sSTColumn has been updated, so the value reflects the new
                ' item.
                pv_sNowJK = GetSearchTreeJK()
                ResizeSearchTree()
            End With
        Catch ex As Exception
            MessageBox.Show("frmMain:AddSearchTree：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If grfBuf IsNot Nothing Then grfBuf.Dispose()
        End Try

    End Sub

    ''' <summary>列項目から条件を返す</summary>
    ''' <returns>String 条件小文字 無い時は""を返す</returns>
    Private Function GetSearchTreeJK() As String
        Dim sJK As String = ""

        ' At index 0 it returns "" without reading pv_sSTColumn.
        If pb_iSearchTreeIndex = 0 Then Return sJK

        Try  '#4302
            Dim iIdx As Integer
            Dim sWJK As String

            With Me.grdSearchTree
                sWJK = ""
                ' Joins the entries from index 1 to pb_iSearchTreeIndex with no separator and
                ' skips the STR_ALLRECORDS entry at index 0. For example, {all, "A", "B", "C"} at
                ' index 2 gives "AB". If the index is past UBound, the loop simply stops at the
                ' last entry.
                For iIdx = LBound(pv_sSTColumn) + 1 To UBound(pv_sSTColumn)
                    sWJK &= pv_sSTColumn(iIdx)

                    If iIdx = pb_iSearchTreeIndex Then Exit For
                Next
            End With

            ' sJK is assigned only after the loop finishes, so an exception inside the loop makes
            ' the function return "".
            sJK = sWJK

        Catch ex As Exception
            MessageBox.Show("frmMain:GetSearchTreeJK：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return sJK

    End Function
End Class
