''' <summary>
''' Builds a test document from a list of problems. The rows of pb_sTblLinkData are loaded into a
''' read-only grid that the user can reorder by dragging, a template is picked from a list box, and
''' one of four radio buttons sets the build order. The create button then drives a Word or JXW
''' automation object to append each row's problem region, answer region or both into one document.
''' Every method reads strctMySubject for directories, the word-processor choice and options. Per
''' row, GetDocFileName resolves the source file and its iDaimonID, MakeEnable may ask for
''' confirmation, and CopyAndPaste_Word or CopyAndPaste_Ichitaro copies the region located by the
''' JumpRegion helpers under a heading from GetTestOutputInfo. The template list also accepts
''' dropped template files, drags its own templates out as files and shows tooltips and a preview
''' image, and a run can end by writing history records through AddHistoryTable.
''' </summary>
Public Class frmMakeTestWiz
    Inherits System.Windows.Forms.Form

#Region "メンバ定数宣言"

    ''' <summary>
    ''' Column positions shared by pb_sTblLinkData, the grid's DataTable and the grid itself, since
    ''' SetInitData copies row values in index order; each constant must match the position its data
    ''' holds there. Other columns, such as 11 to 19 and 23, are addressed by bare numbers elsewhere
    ''' in this form.
    ''' </summary>
    Private Const pv_ciCol_MondaiCode = 21          '問題コード
    Private Const pv_ciCol_Nendo = 3                '年度
    Private Const pv_ciCol_KousyuMei = 4            '講習名
    Private Const pv_ciCol_PrefName = 5             '都道府県名
    Private Const pv_ciCol_UnivName = 6             '大学名
    Private Const pv_ciCol_GakubuGakka = 7          '学部学科名
    Private Const pv_ciCol_Nittei = 8               '入試日程
    Private Const pv_ciCol_FileID = 24              'ファイルID
    Private Const pv_ciCol_Memo = 20                'メモ
    Private Const pv_ciCol_Joken = 25               '検索条件
    Private Const pv_ciCol_Bunrui1 = 10             '大分類
    Private Const pv_ciCol_CommonNo = 22            '共通番号
    ''' <summary>
    ''' File name, relative to the template directory, of the preview image shown when a template
    ''' has no bitmap of its own.
    ''' </summary>
    Private Const pv_csLayout_ETC = "カスタム設定.bmp"      'その他画像ファイル

#End Region

#Region "変数宣言"
    ''' <summary>
    ''' Grid row under the pointer at the last mouse-down, as HitTest reports it; it is -1 or past
    ''' the row count when the press was outside the data, which makes the following mouse-up skip
    ''' the swap.
    ''' </summary>
    Private pv_iMouseDownRow As Integer                 'マウスボタンが押された行
    Private pv_iMouseDownCol As Integer                 'マウスボタンが押された列
    ''' <summary>
    ''' Point.Empty means no left-button press is pending in the template list, so MouseMove starts
    ''' no drag; MouseDown sets it, and MouseUp or a finished drag clears it.
    ''' </summary>
    Private mouseDownPoint As Point = Point.Empty       'マウスボタンが押された位置
    ''' <summary>
    ''' Last pointer position at which a tooltip was considered; reset to Empty whenever the pointer
    ''' enters or leaves the list.
    ''' </summary>
    Private mouseTipsPoint As Point = Point.Empty       'ToolTipを設定した位置
#End Region

#Region "コンストラクタ"
    Public Sub New()
        InitializeComponent()
        ' The list box mouse-down handler has no Handles clause, so it is attached here, after
        ' InitializeComponent has created the control; without this line drags out of the list
        ' never start.
        AddHandler lboxSelectFormat.MouseDown, AddressOf lboxSelectFormat_MouseDown
    End Sub
#End Region

#Region "[閉じる]押下処理"
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        'フォームを閉じる
        Me.Close()
    End Sub
#End Region

#Region "フォーム ロード"
    ''' <summary>
    ''' Order matters here: SetDataGrid creates and binds the DataSet that SetInitData reads back
    ''' through DataSource, and the template list must be filled before SetDefault searches it for
    ''' the default template. Selecting an item and checking a radio button inside SetDefault raise
    ''' their change events, which load the preview image and the layout sample.
    ''' </summary>
    Private Sub frmMakeTestWiz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            'データグリッドのの設定
            Call SetDataGrid()

            Call SetInitData()                      '初期表示処理

            ' Fills the template list for the configured word processor; later code treats each
            ' item as a file name to append to a template folder path.
            Call SetPaperSizeList(Me.lboxSelectFormat, strctMySubject.sInitWpApp)

            'デフォルト値設定
            Call SetDefault()

            'プログレスバーの設定
            ProgressBar1.Minimum = 0
            ' The bar runs as a percentage; btnMakeTest_Click writes values in this range and sets
            ' it back to 0 when a run ends.
            ProgressBar1.Maximum = 100
            ProgressBar1.Value = 0        '現在の位置を表す

            '画面表示
            Me.Show()

            ' Moves focus to txtDummy once the form is visible, so no working control starts out
            ' focused.
            Call DelFocus()

            ' Set after the data is loaded, so the user can view and reorder rows but never edit
            ' cells.
            dgMakeTest.ReadOnly = True

        Catch ex As Exception
            ' Err is filled from the caught exception, so the number and description shown are
            ' those of the failing step; the form stays open with whatever was set up before it.
            MessageBox.Show("エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try

    End Sub
#End Region

#Region "データグリッド設定"
    ''' <summary>
    ''' Builds an empty one-table DataSet whose columns are named from pb_sMappingNameTbl1 and binds
    ''' the grid to it with one read-only text column style per name. Must run before SetInitData
    ''' and before any handler that casts DataSource back to a DataSet.
    ''' </summary>
    Private Sub SetDataGrid()

        Dim iColWidth() As Integer
        Dim iCount As Integer
        Dim ColStyle() As DataGridColumnStyle
        Dim dgcol As DataGridTableStyle
        Dim ds As DataSet
        Dim dt As DataTable

        ' Widths are indexed one ahead of the grid column: grid column n uses iColWidth(n + 1).
        ' Grid column 0 gets 35, columns 1 and 2 get 0, columns 3 to 8 get 50, 50, 50, 80, 90 and
        ' 80, and every later column is 0 wide, so only seven columns show although all are bound.
        ReDim iColWidth(26)

        iColWidth(0) = 35
        iColWidth(1) = 35
        iColWidth(2) = 0
        iColWidth(3) = 0
        iColWidth(4) = 50
        iColWidth(5) = 50
        iColWidth(6) = 50
        iColWidth(7) = 80
        iColWidth(8) = 90
        iColWidth(9) = 80
        iColWidth(pv_ciCol_Bunrui1) = 0
        iColWidth(11) = 0
        iColWidth(12) = 0
        iColWidth(13) = 0
        iColWidth(14) = 0
        iColWidth(15) = 0
        iColWidth(16) = 0
        iColWidth(17) = 0
        iColWidth(18) = 0
        iColWidth(19) = 0
        iColWidth(pv_ciCol_Memo) = 0
        iColWidth(pv_ciCol_MondaiCode) = 0
        iColWidth(pv_ciCol_CommonNo) = 0
        iColWidth(23) = 0
        iColWidth(pv_ciCol_FileID) = 0
        iColWidth(pv_ciCol_Joken) = 0
        iColWidth(26) = 0

        ds = New DataSet("ts_MakeTest")

        Try

            With dgMakeTest
                .CaptionVisible = False                     ' キャプション非表示
                .RowHeadersVisible = False                  ' 行ヘッダ非表示
                .RowHeaderWidth = 20                        ' 行ヘッダ幅
            End With


            ' The table name t_MakeTest ties together the table style's MappingName, the
            ' SetDataBinding member and the DataMember that other methods use to find the table
            ' again.
            dt = ds.Tables.Add("t_MakeTest")                ' テーブルオブジェクト生成

            dgcol = New DataGridTableStyle()                ' カラムスタイル
            dgcol.MappingName = "t_MakeTest"                ' テーブル名
            dgcol.SelectionBackColor = Color.LightGray  '現在のカーソル位置　背景色
            dgcol.SelectionForeColor = Color.Black      '現在のカーソル位置　文字色
            ' Sorting is turned off here and on the grid because row order is the build order, and
            ' the drag-to-swap logic works on row indices.
            dgcol.AllowSorting = False                  'ソート禁止

            '****************************************************
            ReDim ColStyle(UBound(pb_sMappingNameTbl1) - 1)

            ' Names are read from index 1 upward, so pb_sMappingNameTbl1(0) is never used and the
            ' grid gets UBound columns; an upper bound of 26, for example, gives columns named
            ' from entries 1 to 26 at grid indices 0 to 25.
            For iCount = LBound(pb_sMappingNameTbl1) To UBound(pb_sMappingNameTbl1) - 1

                ColStyle(iCount) = New DataGridTextBoxColumn()

                ColStyle(iCount).ReadOnly = True
                ' Every column is typed String, and the column name also serves as the style's
                ' mapping name and header text, so a duplicate name makes this Add throw and the
                ' Catch skips the rest of the setup.
                dt.Columns.Add(pb_sMappingNameTbl1(iCount + 1), Type.GetType("System.String"))

                ColStyle(iCount).MappingName = pb_sMappingNameTbl1(iCount + 1)      ' カラム名
                ColStyle(iCount).HeaderText = pb_sMappingNameTbl1(iCount + 1)       ' 見出し名
                ColStyle(iCount).Width = iColWidth(iCount + 1)                      ' カラム幅
                ' DBNull cells are drawn as a single space instead of the default null text.
                ColStyle(iCount).NullText = " "                                  ' NULL値設定
                ColStyle(iCount).ReadOnly = True                                 '読み取り専用

                dgcol.GridColumnStyles.Add(ColStyle(iCount))                        ' カラムスタイルに追加
            Next

            dgMakeTest.TableStyles.Add(dgcol)
            ' Binding comes after the style is added, so the grid uses the custom widths and
            ' read-only styles for t_MakeTest.
            dgMakeTest.SetDataBinding(ds, "t_MakeTest")

            'データグリッド上でのファイルのドラッグアンドドロップの禁止
            dgMakeTest.AllowDrop = False
            dgMakeTest.AllowSorting = False


        Catch ex As Exception
            MessageBox.Show("frmMakeTestWiz:SetDataGrid：" & Err.Number & vbCrLf & Err.Description, "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "テスト作成データ設定処理"
    ''' <summary>
    ''' Copies every row of pb_sTblLinkData into the bound table, taking columns 0 to 25 in order,
    ''' so table column n holds pb_sTblLinkData(row, n); the pv_ciCol constants rely on this
    ''' one-to-one layout. With zero rows in the source array the loop does nothing and the grid
    ''' stays empty.
    ''' </summary>
    Private Sub SetInitData()

        Dim ds As DataSet
        Dim dt As DataTable
        Dim iRowCount As Integer
        Dim iCount As Integer

        ' The table is fetched through the grid rather than kept in a field, so SetDataGrid must
        ' already have bound the DataSet.
        ds = CType(dgMakeTest.DataSource, DataSet)
        dt = ds.Tables(dgMakeTest.DataMember)

        Try
            iRowCount = pb_sTblLinkData.GetLength(0)

            ' An exception ends the loop at the failing row; rows added before it stay in the grid
            ' and the error is shown.
            For iCount = 0 To iRowCount - 1
                dt.Rows.Add(New Object() {pb_sTblLinkData(iCount, 0), _
                                            pb_sTblLinkData(iCount, 1), _
                                            pb_sTblLinkData(iCount, 2), _
                                            pb_sTblLinkData(iCount, 3), _
                                            pb_sTblLinkData(iCount, 4), _
                                            pb_sTblLinkData(iCount, 5), _
                                            pb_sTblLinkData(iCount, 6), _
                                            pb_sTblLinkData(iCount, 7), _
                                            pb_sTblLinkData(iCount, 8), _
                                            pb_sTblLinkData(iCount, 9), _
                                            pb_sTblLinkData(iCount, pv_ciCol_Bunrui1), _
                                            pb_sTblLinkData(iCount, 11), _
                                            pb_sTblLinkData(iCount, 12), _
                                            pb_sTblLinkData(iCount, 13), _
                                            pb_sTblLinkData(iCount, 14), _
                                            pb_sTblLinkData(iCount, 15), _
                                            pb_sTblLinkData(iCount, 16), _
                                            pb_sTblLinkData(iCount, 17), _
                                            pb_sTblLinkData(iCount, 18), _
                                            pb_sTblLinkData(iCount, 19), _
                                            pb_sTblLinkData(iCount, pv_ciCol_Memo), _
                                            pb_sTblLinkData(iCount, pv_ciCol_MondaiCode), _
                                            pb_sTblLinkData(iCount, pv_ciCol_CommonNo), _
                                            pb_sTblLinkData(iCount, 23), _
                                            pb_sTblLinkData(iCount, pv_ciCol_FileID), _
                                            pb_sTblLinkData(iCount, pv_ciCol_Joken)})
            Next

        Catch ex As Exception
            MessageBox.Show("エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try

    End Sub
#End Region

#Region "デフォルト値設定(SetDefault)"
    '***********************************************************************
    ' Function Name  : SetDefault
    '
    ' Description    :   
    '   デフォルト値設定
    '
    ' Argument       : 
    '   なし
    ' Return         :   なし
    '***********************************************************************
    Private Sub SetDefault()

        Dim iCount As Integer

        Try

            ' Selects the item equal to sDefTemplate. The loop does not stop at a match, so with
            ' duplicates the last one wins, and with no match the current selection is kept. A new
            ' selection fires SelectedIndexChanged, which loads the preview image.
            For iCount = 0 To Me.lboxSelectFormat.Items.Count - 1
                If Me.lboxSelectFormat.Items(iCount) = strctMySubject.sDefTemplate Then
                    lboxSelectFormat.SelectedIndex = iCount
                End If
            Next

            ' iTestMakeOrder picks the build mode: 0, 1 and 2 check their own buttons, and any
            ' other value, negatives included, falls through to rdoKaitouOnly. Checking a button
            ' raises CheckedChanged, which redraws rchJunjoSample.
            If strctMySubject.iTestMakeOrder = 0 Then       '講語別
                Me.rdoKougo.Checked = True
            ElseIf strctMySubject.iTestMakeOrder = 1 Then   '別別
                Me.rdoBetubetu.Checked = True
            ElseIf strctMySubject.iTestMakeOrder = 2 Then   '問題のみ
                Me.rdoMondaiOnly.Checked = True
            Else
                Me.rdoKaitouOnly.Checked = True
            End If

            ' The history setting is compared case-insensitively, so Yes or YES also turn it on
            ' and any other text turns it off; a Nothing value throws on ToLower and lands in the
            ' Catch.
            If strctMySubject.sTestMakeHistory.ToLower = "yes" Then
                Me.chkHistory.Checked = True
            Else
                Me.chkHistory.Checked = False
            End If

        Catch ex As Exception
            MessageBox.Show("(SetDefault)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try

    End Sub
#End Region

#Region "データグリッドのマウスダウン処理"
    ''' <summary>
    ''' Remembers the row under a press so the matching mouse-up can swap it with the row where the
    ''' button is released, and highlights it while the button is held. HitTest reports -1 for the
    ''' row when the press is not over a data row, and that value is stored as is.
    ''' </summary>
    Private Sub dgMakeTest_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgMakeTest.MouseDown

        Dim ds As DataSet
        Dim dt As DataTable

        ds = CType(dgMakeTest.DataSource, DataSet)
        dt = ds.Tables(dgMakeTest.DataMember)

        Try

            'マウスポインタのヒット(位置)情報を取得する
            Dim mht As DataGrid.HitTestInfo = CType(sender, DataGrid).HitTest(e.X, e.Y)

            'マウスボタンが押された行列を記憶する
            Me.pv_iMouseDownRow = mht.Row
            Me.pv_iMouseDownCol = mht.Column

            ' Only rows inside the table are selected; a press on headers or empty space leaves
            ' the selection alone but still overwrites the stored row.
            If pv_iMouseDownRow >= 0 And pv_iMouseDownRow < dt.Rows.Count Then
                dgMakeTest.Select(pv_iMouseDownRow)
            End If

        Catch ex As Exception
            MessageBox.Show("frmMakeTestWiz:dgMakeTest_MouseDown：" & Err.Number & vbCrLf & Err.Description, "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "データグリッドのマウスアップ処理"

    ''' <summary>
    ''' Completes a drag-to-reorder: SwapRecord exchanges the row stored at mouse-down with the row
    ''' under the release point, and also receives the grid and the last column index of
    ''' pb_sTblLinkData. The selection then follows the moved data. For example, a press on row 1
    ''' and a release on row 4 swaps those two rows, unselects row 1 and makes row 4 current.
    ''' </summary>
    Private Sub dgMakeTest_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgMakeTest.MouseUp

        Dim ds As DataSet
        Dim dt As DataTable
        Dim varRow As Integer
        Dim varCol As Integer
        Dim mht As DataGrid.HitTestInfo

        ds = CType(dgMakeTest.DataSource, DataSet)
        dt = ds.Tables(dgMakeTest.DataMember)

        Try

            'マウスダウンした行が、行内のものかのチェック
            If pv_iMouseDownRow < 0 Then Exit Sub

            'マウスダウンした行が、データの件数内のものかのチェック
            If pv_iMouseDownRow > dt.Rows.Count - 1 Then Exit Sub

            'マウスポインタのヒット(位置)情報を取得する
            mht = CType(sender, DataGrid).HitTest(e.X, e.Y)

            'マウスボタンが離された行列を取得する
            varRow = mht.Row
            varCol = mht.Column

            ' A release outside the data rows, where HitTest gives -1, does nothing, so letting go
            ' off the rows abandons the move. A press and release on the same row still calls
            ' SwapRecord, with equal indices.
            If varRow >= 0 And varRow < dt.Rows.Count Then
                '行の入替処理
                Call SwapRecord(pv_iMouseDownRow, varRow, Me.dgMakeTest, UBound(pb_sTblLinkData, 2))
                ' The original row is unselected first; moving CurrentRowIndex to the target then
                ' lets the Paint handler keep highlighting the row that now holds the dragged
                ' data.
                CType(sender, DataGrid).UnSelect(pv_iMouseDownRow)
                Me.dgMakeTest.CurrentRowIndex = varRow
                Exit Sub
            End If

        Catch ex As Exception
            MessageBox.Show("frmMakeTestWiz:grdTestList_MouseUp：" & Err.Number & vbCrLf & Err.Description, "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "カレントセル変更"
    Private Sub dgMakeTest_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgMakeTest.CurrentCellChanged
    End Sub
#End Region

#Region "データグリッド部分再描画"
    ''' <summary>
    ''' Re-selects the current row on every repaint, so the full-row highlight survives redraws and
    ''' clicks that would otherwise leave only a cell focused. Any failure, such as having no row to
    ''' select, is ignored, so painting never shows an error.
    ''' </summary>
    Private Sub dgMakeTest_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles dgMakeTest.Paint

        Try
            dgMakeTest.Select(dgMakeTest.CurrentCell.RowNumber)
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "フォームにフォーカスを設定し、コントロールからフォーカスを外す(別フォームのコントロールにフォーカスを移す)"
    ''' <summary>
    ''' DoEvents lets the pending focus change be processed at once, before the caller goes on;
    ''' btnMakeTest_Click calls this before its automation work starts.
    ''' </summary>
    Private Sub DelFocus()
        'フォームにフォーカスを設定し、コントロールからフォーカスを外す
        Me.txtDummy.Focus()
        System.Windows.Forms.Application.DoEvents()
    End Sub
#End Region

#Region "ListBox : ファイルのドラッグアンドドロップ"

    ''' <summary>
    ''' Copies dropped template files into the per-application template folder and rebuilds the
    ''' list. A file with a known extension that belongs to the other word processor is skipped. A
    ''' missing file or an unknown extension ends the handler at once, so files copied before it
    ''' stay copied but the list is not refreshed. DragEnter normally refuses such drops before they
    ''' get here.
    ''' </summary>
    Private Sub lboxSelectFormat_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lboxSelectFormat.DragDrop
        Console.WriteLine("lboxSelectFormat.DragDrop")
        'FileDropの時
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'ドロップされたファイルのすべてのファイル名を取得
            Dim fileNames As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())

            Dim AddFileName As String
            For Each AddFileName In fileNames

                'ファイルのフルパス
                If System.IO.File.Exists(AddFileName) = False Then
                    Exit Sub
                End If

                'ファイルの拡張子を取得
                Select Case System.IO.Path.GetExtension(AddFileName).ToLower

                    ' The target is sInitTempDir\word\ plus the dropped file's own name, so a
                    ' template with the same name may bring up the shell's overwrite dialog.
                    Case ".dot", ".dotx"
                        If strctMySubject.sInitWpApp.ToLower = "word" Then
                            Try
                                ' With AllDialogs the shell shows its own progress and overwrite
                                ' dialogs. A cancel or a copy error is ignored and the next file
                                ' is tried. FileIO.FileSystem is called directly: Mono's
                                ' My.Computer.FileSystem.CopyFile with these options fails.
                                FileIO.FileSystem.CopyFile( _
                                            AddFileName, _
                                             strctMySubject.sInitTempDir & "\word\" & System.IO.Path.GetFileName(AddFileName), _
                                              Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, _
                                              Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                            Catch ex As Exception

                            End Try
                        End If

                    ' The same copy for ichitaro templates, into sInitTempDir\ICHITARO\; failures
                    ' and cancelled dialogs are ignored in the same way.
                    Case ".jtt", ".jttc"
                        If strctMySubject.sInitWpApp.ToLower = "ichitaro" Then
                            Try
                                FileIO.FileSystem.CopyFile( _
                                            AddFileName, _
                                             strctMySubject.sInitTempDir & "\ICHITARO\" & System.IO.Path.GetFileName(AddFileName), _
                                              Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, _
                                              Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)

                            Catch ex As Exception

                            End Try
                        End If

                    Case Else
                        Exit Sub
                End Select

            Next

            ' The list is rebuilt only for the two recognised settings, and SetPaperSizeList
            ' receives fixed capitalised names rather than the stored setting.
            If strctMySubject.sInitWpApp.ToLower = "word" Then
                Call SetPaperSizeList(Me.lboxSelectFormat, "Word")
            End If

            If strctMySubject.sInitWpApp.ToLower = "ichitaro" Then
                Call SetPaperSizeList(Me.lboxSelectFormat, "Ichitaro")
            End If

            Dim i As Integer
            With lboxSelectFormat

                ' Starts from the first item, then moves to the default template if it is still
                ' present, so a newly dropped file does not replace the configured default as the
                ' selection.
                .SelectedIndex = 0

                If IsNothing(strctMySubject.sDefTemplate) = False Then
                    For i = 0 To .Items.Count - 1
                        If strctMySubject.sDefTemplate = .Items(i) Then
                            .SelectedIndex = i
                            Exit For
                        End If
                    Next
                End If
            End With

        End If
    End Sub

    ''' <summary>
    ''' Shows the copy cursor only when every dragged file exists and matches the configured word
    ''' processor by extension; a single missing file, an unknown extension or a template for the
    ''' other application refuses the whole drop with None.
    ''' </summary>
    Private Sub lboxSelectFormat_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lboxSelectFormat.DragEnter
        Console.WriteLine("lboxSelectFormat.DragEnter")
        'FileDropの時
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'ドロップされたファイルのすべてのファイル名を取得
            Dim fileNames As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())

            Dim AddFileName As String
            For Each AddFileName In fileNames

                'ファイルのフルパス
                If System.IO.File.Exists(AddFileName) = False Then
                    e.Effect = DragDropEffects.None
                    Exit Sub
                End If

                'ファイルの拡張子を取得
                Select Case System.IO.Path.GetExtension(AddFileName).ToLower

                    Case ".dot", ".dotx"
                        If strctMySubject.sInitWpApp.ToLower <> "word" Then
                            e.Effect = DragDropEffects.None
                            Exit Sub
                        End If
                    Case ".jtt", ".jttc"
                        If strctMySubject.sInitWpApp.ToLower <> "ichitaro" Then
                            e.Effect = DragDropEffects.None
                            Exit Sub
                        End If
                    Case Else
                        e.Effect = DragDropEffects.None
                        Exit Sub
                End Select

            Next

            ' Reached only after every file has passed the checks above.
            e.Effect = DragDropEffects.Copy

        End If

    End Sub

#End Region

#Region "ListBox : マウスが領域内に入った時"

    ''' <summary>
    ''' Clearing the tip point makes the next MouseMove take the comparison branch, so the tooltip
    ''' is chosen afresh for the first item reached after entering.
    ''' </summary>
    Private Sub lboxSelectFormat_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lboxSelectFormat.MouseEnter
        Console.WriteLine("lboxSelectFormat.MouseEnter")
        'One of the user moves the pointer of the mouse, and it enters the area of the ListBox.
        mouseTipsPoint = Point.Empty
    End Sub

#End Region

#Region "ListBox : マウスが領域内を出た時"

    Private Sub lboxSelectFormat_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lboxSelectFormat.MouseLeave
        Console.WriteLine("lboxSelectFormat.MouseLeave")
        'When the pointer of the mouse is further moved, and the area of the control is exited.
        'Execute the next process.
        'So that the ToolTip may not be displayed on ListBox by inactivating and activating
        ToolTipPaperFormat.Active = False
        ' Switching Active off and back on hides any tooltip still showing for the list while
        ' leaving it enabled for the next entry.
        ToolTipPaperFormat.Active = True

        mouseTipsPoint = Point.Empty
    End Sub

#End Region

#Region "ListBox : MouseMove"

    ''' <summary>
    ''' Does two independent jobs on each move. It keeps the list's tooltip text equal to the item
    ''' under the pointer, and it starts a file drag once a left-button press has moved past the
    ''' system drag size. The drag offers the template file itself, so it can be dropped onto other
    ''' applications as a file copy.
    ''' </summary>
    Private Sub lboxSelectFormat_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lboxSelectFormat.MouseMove
        Console.WriteLine("lboxSelectFormat.MouseMove")

        Dim p As New Point(e.X, e.Y)

        ' While mouseTipsPoint holds a position, the tooltip text is reset on every move over an
        ' item. Right after entering, when it is Empty, the text is set only if the item under the
        ' pointer differs from the item at the list's top-left corner, because Point.Empty is (0,
        ' 0); the point is then stored, so later moves use the first branch.
        If mouseTipsPoint.IsEmpty = False Then
            'ToolTipを表示する項目をListBoxの項目から得る。
            Dim current As ListBox = CType(sender, ListBox)
            Dim index As Integer = current.IndexFromPoint(p)
            If index >= 0 Then
                'The ToolTip is set in the selected row.
                ToolTipPaperFormat.SetToolTip(lboxSelectFormat, CType(lboxSelectFormat.Items(index), String))
                Console.WriteLine("SetToolTip [" & lboxSelectFormat.Items(index) & "]")
            End If
        Else
            '前回の位置と異なる項目の上にある時、ToolTipを設定する。
            Dim current As ListBox = CType(sender, ListBox)
            Dim index As Integer = current.IndexFromPoint(p)
            If index >= 0 And index <> current.IndexFromPoint(mouseTipsPoint) Then
                'The ToolTip is set in the selected row.
                ToolTipPaperFormat.SetToolTip(lboxSelectFormat, CType(lboxSelectFormat.Items(index), String))
                Console.WriteLine("SetToolTip [" & lboxSelectFormat.Items(index) & "]")
            End If
            mouseTipsPoint = p
        End If

        'If mouseDownPoint not the condition that it holds in Empty
        'It is possible that the left-hand mouse button is depressed.
        If mouseDownPoint.IsEmpty = False Then
            'マウスダウンが行われたポイントを中心として
            'ドラッグを開始する範囲の座標を求める。
            Dim r As Rectangle = New Rectangle(CInt(mouseDownPoint.X - SystemInformation.DragSize.Width / 2), _
                                               CInt(mouseDownPoint.Y - SystemInformation.DragSize.Height / 2), _
                                               SystemInformation.DragSize.Width, _
                                               SystemInformation.DragSize.Height)
            ' The no-drag zone is centred on the press point. With a DragSize of 4 by 4 and a
            ' press at (50, 20), the rectangle covers x 48 to 51 and y 18 to 21, so a move to (52,
            ' 20) falls outside and starts the drag, while (51, 21) does not.
            If r.Contains(e.X, e.Y) = False Then

                'ListBoxの選択項目を取得する
                Dim current As ListBox = CType(sender, ListBox)
                ' The item under the current point, not the one under the press, is dragged; if
                ' the pointer is off every item, no drag starts and mouseDownPoint stays set, so a
                ' later move over an item can still begin one.
                Dim index As Integer = current.IndexFromPoint(e.X, e.Y)
                'A selection item is chosen in ListBox.
                If index < 0 Then Return

                Dim fname As String = CType(current.Items(index), String)

                'ファイルの拡張子を取得
                Select Case System.IO.Path.GetExtension(fname).ToLower

                    ' The full path is rebuilt from the extension, using the same folders the drop
                    ' handler copies into; an item with any other extension ends the handler
                    ' without a drag.
                    Case ".dot", ".dotx"
                        fname = strctMySubject.sInitTempDir & "\word\" & fname
                    Case ".jtt", ".jttc"
                        fname = strctMySubject.sInitTempDir & "\ICHITARO\" & fname

                    Case Else
                        Exit Sub

                End Select

                'ドラッグ＆ドロップで渡すファイル名の配列
                Dim sDataArray As String() = New String() {fname}

                'ドラッグ＆ドロップで渡すデータオブジェクト
                Dim file As DataObject = New DataObject(DataFormats.FileDrop, sDataArray)

                ' DoDragDrop runs the drag loop and returns only when the drop or the cancel has
                ' finished; the returned effect is not used.
                Dim result As DragDropEffects = current.DoDragDrop(file, DragDropEffects.Copy)

                'ドラッグ＆ドロップ処理を完了する
                mouseDownPoint = Point.Empty
            End If

        End If

    End Sub
#End Region

    ''' <summary>
    ''' Only a left press arms a drag; any other button clears a pending one.
    ''' </summary>
    Private Sub lboxSelectFormat_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        '' 左ボタンが押された時、ドラグ開始位置を記録する
        If e.Button = MouseButtons.Left Then
            mouseDownPoint = New Point(e.X, e.Y)
        Else
            mouseDownPoint = Point.Empty
        End If
    End Sub

#Region "ListBox : MouseUP 処理"

    Private Sub lboxSelectFormat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lboxSelectFormat.MouseUp
        Console.WriteLine("lboxSelectFormat.MouseUp")
        ' Releasing before moving far enough cancels the pending drag, so a plain click never
        ' turns into one later.
        mouseDownPoint = Point.Empty
    End Sub

#End Region

#Region "ListBox : DragQueryContinue 処理"

    ''' <summary>
    ''' The right-button bit is tested with And, so other keys held at the same time do not affect
    ''' the check; without it, the Action is left as the framework set it.
    ''' </summary>
    Private Sub lboxSelectFormat_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles lboxSelectFormat.QueryContinueDrag
        Console.WriteLine("lboxSelectFormat.QueryContinueDrag")
        '右マウスボタンが押されたら、ドラッグ＆ドロップをキャンセルする
        If (e.KeyState And 2) = 2 Then e.Action = DragAction.Cancel
    End Sub

#End Region

#Region "ListBox 選択項目が変わった時 画像が表示されるように調整"

    ''' <summary>
    ''' Shows a preview of the selected template: a bitmap with the same base name and a .BMP
    ''' extension in the template directory root, or the shared fallback image when none exists. For
    ''' example, selecting Sample.dot looks for Sample.BMP. Read errors, including a missing
    ''' fallback image, are reported and leave the previous picture in place.
    ''' </summary>
    Private Sub lboxSelectFormat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lboxSelectFormat.SelectedIndexChanged
        Try
            Dim sFileName As String
            Dim sTempFileName As String = CType(lboxSelectFormat.SelectedItem, String)

            sFileName = strctMySubject.sInitTempDir & GetSeparator(strctMySubject.sInitTempDir) & System.IO.Path.GetFileNameWithoutExtension(sTempFileName) & ".BMP"

            If System.IO.File.Exists(sFileName) = False Then
                sFileName = strctMySubject.sInitTempDir & GetSeparator(strctMySubject.sInitTempDir) & pv_csLayout_ETC
            End If

            ' Read through the managed file API, which takes the "\" path; GDI+ off Windows does not.
            pBoxFormat.Image = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(sFileName)))
        Catch ex As Exception
            MessageBox.Show("(lboxSelectFormat_SelectedIndexChanged)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub


#End Region

#Region "テストアウトプット情報取得(GetTestOutputInfo)"
    ''' <summary>
    ''' Builds the heading written after each section label from grid row iRow, driven by the
    ''' six-character flag string sTestOutPutInfo, where each position holding 1 turns on one part.
    ''' The six parts are, in order: the problem code in angle brackets, column 3, columns 6, 8 and
    ''' 7, the memo, the search condition, and the classification path. For example, 101000 gives
    ''' the code in brackets, then columns 6, 8 and 7, each followed by a space. A flag string
    ''' shorter than six characters makes Substring throw; the error is shown and the parts built so
    ''' far are returned.
    ''' </summary>
    Private Function GetTestOutputInfo(ByVal iRow As Integer) As String
        Dim sOutputInfo As String
        Dim sTemp As String = ""

        Try
            sOutputInfo = strctMySubject.sTestOutPutInfo
            sTemp = ""

            If sOutputInfo.Substring(0, 1) = "1" Then
                ' dgMakeTest.Item reads through the grid, so iRow is a grid row, and the order
                ' after any drag swaps is the one used.
                sTemp = sTemp & "<" & dgMakeTest.Item(iRow, pv_ciCol_MondaiCode) & "> "
            End If

            If sOutputInfo.Substring(1, 1) = "1" Then
                sTemp = sTemp & dgMakeTest.Item(iRow, 3) & " "
            End If

            If sOutputInfo.Substring(2, 1) = "1" Then
                sTemp = sTemp & dgMakeTest.Item(iRow, 6) & " " & dgMakeTest.Item(iRow, 8) & " " & dgMakeTest.Item(iRow, 7) & " "
            End If

            If sOutputInfo.Substring(3, 1) = "1" Then
                sTemp &= "[メモ]"
                ' An empty or blank memo is written as なし, so the memo label is never left with
                ' nothing after it.
                If Trim(CStr(dgMakeTest.Item(iRow, pv_ciCol_Memo))) <> "" Then
                    sTemp = sTemp & dgMakeTest.Item(iRow, pv_ciCol_Memo) & " "
                Else
                    sTemp &= "なし "
                End If
            End If

            If sOutputInfo.Substring(4, 1) = "1" Then
                sTemp &= "[検索条件]"
                sTemp = sTemp & dgMakeTest.Item(iRow, pv_ciCol_Joken) & " "
            End If

            If sOutputInfo.Substring(5, 1) = "1" Then
                sTemp &= "[分類]"
                ' Classification levels from column 10 through 17 are joined with slashes, and
                ' blank levels are skipped; the first level adds no slash, so when it is blank the
                ' path starts with one, as blank, X, Y gives /X/Y.
                If Trim(CStr(dgMakeTest.Item(iRow, pv_ciCol_Bunrui1))) <> "" Then
                    sTemp = sTemp & dgMakeTest.Item(iRow, pv_ciCol_Bunrui1)
                End If
                If Trim(CStr(dgMakeTest.Item(iRow, 11))) <> "" Then
                    sTemp = sTemp & "/" & dgMakeTest.Item(iRow, 11)
                End If
                If Trim(CStr(dgMakeTest.Item(iRow, 12))) <> "" Then
                    sTemp = sTemp & "/" & dgMakeTest.Item(iRow, 12)
                End If
                If Trim(CStr(dgMakeTest.Item(iRow, 13))) <> "" Then
                    sTemp = sTemp & "/" & dgMakeTest.Item(iRow, 13)
                End If
                If Trim(CStr(dgMakeTest.Item(iRow, 14))) <> "" Then
                    sTemp = sTemp & "/" & dgMakeTest.Item(iRow, 14)
                End If
                If Trim(CStr(dgMakeTest.Item(iRow, 15))) <> "" Then
                    sTemp = sTemp & "/" & dgMakeTest.Item(iRow, 15)
                End If
                If Trim(CStr(dgMakeTest.Item(iRow, 16))) <> "" Then
                    sTemp = sTemp & "/" & dgMakeTest.Item(iRow, 16)
                End If
                If Trim(CStr(dgMakeTest.Item(iRow, 17))) <> "" Then
                    sTemp = sTemp & "/" & dgMakeTest.Item(iRow, 17)
                End If

            End If


            GetTestOutputInfo = sTemp

        Catch ex As Exception
            MessageBox.Show("(SetTestOutputInfo)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
            GetTestOutputInfo = sTemp
        End Try

    End Function
#End Region

#Region "[テスト作成]クリック"

    ''' <summary>
    ''' Builds the test. It opens the selected template in a new Word or JXW automation instance,
    ''' then goes through the grid rows in display order, resolving each source document and pasting
    ''' its problem part, answer part or both according to the chosen mode while the progress bar
    ''' advances. At the end it shows the result and may log history. A missing template or problem
    ''' document stops the run with a message, while a missing answer document is passed on as
    ''' bAnsExist False.
    ''' </summary>
    Private Sub btnMakeTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMakeTest.Click

        Dim ds As DataSet
        Dim dt As DataTable
        Dim iCount As Integer
        Dim sDocFileName As String
        Dim iDaimonID As Integer
        Dim iRow As Integer
        Dim wApp As Object = Nothing
        Dim jApp As Object = Nothing
        Dim sTemplateName As String
        Dim sResultNo As String
        Dim sErrMsg As String = ""
        Dim mCur As Cursor = Nothing
        'Word操作の時、失敗した時に追加保存以外のドキュメントを閉じるためのフラグ
        Dim bUseWord As Boolean

        ds = CType(dgMakeTest.DataSource, DataSet)
        dt = ds.Tables(dgMakeTest.DataMember)

        iRow = dt.Rows.Count

        mCur = Cursors.Default

        ' The wait cursor is set on the button and globally, and DoEvents paints it before the
        ' long automation calls block the UI thread; every exit path puts back mCur and the hand
        ' cursor.
        btnMakeTest.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()

        Try

            DelFocus()
            PlaySound("Type.wav")

            'テンプレートフルパス
            sTemplateName = strctMySubject.sInitTempDir & "\" & _
                            strctMySubject.sInitWpApp & "\" & _
                            Me.lboxSelectFormat.SelectedItem

            'テンプレートファイルがないならば抜ける
            If Dir(sTemplateName) = "" Then
                btnMakeTest.Cursor = Cursors.Hand
                System.Windows.Forms.Cursor.Current = mCur
                MessageBox.Show("テンプレートファイルが存在しません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Any setting other than word is driven through JXW.Application. Both objects are
            ' late-bound, so member names are resolved at run time, and an application that cannot
            ' be created surfaces as an exception in the Catch.
            If strctMySubject.sInitWpApp.ToLower = "word" Then
                wApp = CreateObject("Word.Application")
                'テンプレートを開く
                wApp.Documents.Add(sTemplateName)

                '２００３以降の対応
                If 15 <= wApp.Version Then
                    ' Turned off for versions reporting 15 or higher, so the template is not in
                    ' reading layout when the later Selection calls run.
                    wApp.ActiveWindow.View.ReadingLayout = False
                End If
            Else
                jApp = CreateObject("JXW.Application")
                jApp.Documents.Open(sTemplateName)
            End If

            ' A small first step, so the bar moves as soon as the template is open.
            ProgressBar1.Value = 3

            '講語別
            If rdoKougo.Checked = True Then
                'マーキングされた範囲をコピー貼り付け
                For iCount = 0 To iRow - 1
                    ' iDaimonID is filled ByRef here and passed straight to this row's copy
                    ' routine, so the two calls must stay paired.
                    sDocFileName = GetDocFileName(iCount, iDaimonID)
                    If sDocFileName = "" Then
                        btnMakeTest.Cursor = Cursors.Hand
                        System.Windows.Forms.Cursor.Current = mCur
                        MessageBox.Show("ドキュメントファイルが存在しません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProgressBar1.Value = 0
                        Exit Sub
                    ElseIf Dir(sDocFileName) = "" Then
                        btnMakeTest.Cursor = Cursors.Hand
                        System.Windows.Forms.Cursor.Current = mCur
                        MessageBox.Show("ドキュメントファイルが存在しません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProgressBar1.Value = 0
                        Exit Sub
                    End If

                    '問題部の貼り付け
                    If strctMySubject.sInitWpApp.ToLower = "word" Then
                        ' MakeEnable may ask the user about each section; Cancel skips only this
                        ' section and the loop goes on.
                        If MakeEnable(iRow, iCount, 0) = True Then
                            Call CopyAndPaste_Word(sDocFileName, wApp, 0, iCount, iDaimonID, True)
                        End If
                    Else
                        If MakeEnable(iRow, iCount, 0) = True Then
                            Call CopyAndPaste_Ichitaro(sDocFileName, jApp, 0, iCount, iDaimonID, True)
                        End If
                    End If

                    ' Problems fill the first half of the bar. With 4 rows, the first row gives 1
                    ' * 100 / 4 / 2 = 12.5, which CInt rounds to the even 12, and the fourth
                    ' reaches 50. The answer loop below adds 50 to the same formula.
                    ProgressBar1.Value = CInt((iCount + 1) * 100 / iRow / 2)

                Next

                ' Answers are resolved separately with bAnsFile True, which can give a different
                ' file and sets iDaimonID again; a missing answer file is not fatal and only
                ' changes what CopyAndPaste writes.
                For iCount = 0 To iRow - 1
                    sDocFileName = GetDocFileName(iCount, iDaimonID, True)
                    Dim bAnsExist As Boolean = True
                    If sDocFileName = "" Then
                        bAnsExist = False
                    ElseIf Dir(sDocFileName) = "" Then
                        bAnsExist = False
                    End If

                    If strctMySubject.sInitWpApp.ToLower = "word" Then
                        If MakeEnable(iRow, iCount, 1) = True Then
                            Call CopyAndPaste_Word(sDocFileName, wApp, 1, iCount, iDaimonID, bAnsExist)
                        End If
                    Else
                        If MakeEnable(iRow, iCount, 1) = True Then
                            Call CopyAndPaste_Ichitaro(sDocFileName, jApp, 1, iCount, iDaimonID, bAnsExist)
                        End If
                    End If

                    ProgressBar1.Value = CInt(50 + (iCount + 1) * 100 / iRow / 2)

                Next
            ElseIf rdoBetubetu.Checked = True Then

                'マーキングされた範囲をコピー貼り付け
                For iCount = 0 To iRow - 1

                    ' rdoBetubetu interleaves the sections: each row's problem is followed at once
                    ' by its answer, and the bar advances once per row, so 3 rows give 33, 67 and
                    ' 100.
                    sDocFileName = GetDocFileName(iCount, iDaimonID, False)

                    If sDocFileName = "" Then
                        btnMakeTest.Cursor = Cursors.Hand
                        System.Windows.Forms.Cursor.Current = mCur
                        MessageBox.Show("ドキュメントファイルが存在しません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProgressBar1.Value = 0
                        Exit Sub
                    ElseIf Dir(sDocFileName) = "" Then
                        btnMakeTest.Cursor = Cursors.Hand
                        System.Windows.Forms.Cursor.Current = mCur
                        MessageBox.Show("ドキュメントファイルが存在しません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProgressBar1.Value = 0
                        Exit Sub
                    End If

                    If strctMySubject.sInitWpApp.ToLower = "word" Then
                        If MakeEnable(iRow, iCount, 0) = True Then
                            Call CopyAndPaste_Word(sDocFileName, wApp, 0, iCount, iDaimonID, True)
                        End If
                    Else
                        If MakeEnable(iRow, iCount, 0) = True Then
                            Call CopyAndPaste_Ichitaro(sDocFileName, jApp, 0, iCount, iDaimonID, True)
                        End If
                    End If

                    sDocFileName = GetDocFileName(iCount, iDaimonID, True)

                    Dim bAnsExist As Boolean = True
                    If sDocFileName = "" Then
                        bAnsExist = False
                    ElseIf Dir(sDocFileName) = "" Then
                        bAnsExist = False
                    End If

                    If strctMySubject.sInitWpApp.ToLower = "word" Then
                        If MakeEnable(iRow, iCount, 1) = True Then
                            Call CopyAndPaste_Word(sDocFileName, wApp, 1, iCount, iDaimonID, bAnsExist)
                        End If
                    Else
                        If MakeEnable(iRow, iCount, 1) = True Then
                            Call CopyAndPaste_Ichitaro(sDocFileName, jApp, 1, iCount, iDaimonID, bAnsExist)
                        End If
                    End If


                    ProgressBar1.Value = CInt((iCount + 1) * 100 / iRow)

                Next

            ElseIf rdoMondaiOnly.Checked = True Then

                'マーキングされた範囲をコピー貼り付け
                For iCount = 0 To iRow - 1
                    ' Problem-only mode: every problem file must exist, no answer file is looked
                    ' up, and CopyAndPaste runs with its default bAnsExist of True.
                    sDocFileName = GetDocFileName(iCount, iDaimonID)
                    If sDocFileName = "" Then
                        btnMakeTest.Cursor = Cursors.Hand
                        System.Windows.Forms.Cursor.Current = mCur
                        MessageBox.Show("ドキュメントファイルが存在しません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProgressBar1.Value = 0
                        Exit Sub
                    ElseIf Dir(sDocFileName) = "" Then
                        btnMakeTest.Cursor = Cursors.Hand
                        System.Windows.Forms.Cursor.Current = mCur
                        MessageBox.Show("ドキュメントファイルが存在しません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ProgressBar1.Value = 0
                        Exit Sub
                    End If

                    '問題部の貼り付け
                    If strctMySubject.sInitWpApp.ToLower = "word" Then
                        If MakeEnable(iRow, iCount, 0) = True Then
                            Call CopyAndPaste_Word(sDocFileName, wApp, 0, iCount, iDaimonID)
                        End If
                    Else
                        If MakeEnable(iRow, iCount, 0) = True Then
                            Call CopyAndPaste_Ichitaro(sDocFileName, jApp, 0, iCount, iDaimonID)
                        End If
                    End If

                    ProgressBar1.Value = CInt((iCount + 1) * 100 / iRow)

                Next

            Else    '解答のみ
                ' Answer-only mode never stops for a missing file; each row still gets its heading
                ' and, for documents of 2010 or later, the placeholder text.
                For iCount = 0 To iRow - 1

                    sDocFileName = GetDocFileName(iCount, iDaimonID, True)

                    Dim bAnsExist As Boolean = True
                    If sDocFileName = "" Then
                        bAnsExist = False
                    ElseIf Dir(sDocFileName) = "" Then
                        bAnsExist = False
                    End If

                    If strctMySubject.sInitWpApp.ToLower = "word" Then
                        If MakeEnable(iRow, iCount, 1) = True Then
                            Call CopyAndPaste_Word(sDocFileName, wApp, 1, iCount, iDaimonID, bAnsExist)
                        End If
                    Else
                        If MakeEnable(iRow, iCount, 1) = True Then
                            Call CopyAndPaste_Ichitaro(sDocFileName, jApp, 1, iCount, iDaimonID, bAnsExist)
                        End If
                    End If

                    ProgressBar1.Value = CInt((iCount + 1) * 100 / iRow)

                Next

            End If

            ProgressBar1.Value = 100

            If strctMySubject.sInitWpApp.ToLower = "word" Then
                'カーソルの移動
                wApp.Selection.HomeKey(6)
                ' CreateObject starts Word hidden, and it is shown only after all pasting, with
                ' the cursor at the document start; the reference is then dropped, so the document
                ' stays open for the user to save.
                wApp.Visible = True
                wApp = Nothing
            Else
                ' JumpStart moves the JXW document to its start, matching the HomeKey call on the
                ' Word side.
                jApp.TaroLibrary.JumpStart()
            End If

            ProgressBar1.Value = 0

            btnMakeTest.Cursor = Cursors.Hand
            System.Windows.Forms.Cursor.Current = mCur

            If chkHistory.Checked = True Then
                ' History is written only after the document has been built; a non-empty return is
                ' treated as an error code and shown with the message that AddHistoryTable put
                ' into sErrMsg.
                sResultNo = AddHistoryTable(sErrMsg)
                If sResultNo <> "" Then
                    MessageBox.Show("エラー番号：" & sResultNo & vbCrLf & sErrMsg, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            'エラーならば未保存のまま表示。あとは手で何とかしてね。
            If bUseWord = True Then
                wApp.Documents.Close()
                wApp.Application.Quit()
                wApp = Nothing
            End If
            btnMakeTest.Cursor = Cursors.Hand
            System.Windows.Forms.Cursor.Current = mCur
            MessageBox.Show("エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try

        btnMakeTest.Cursor = Cursors.Hand
        System.Windows.Forms.Cursor.Current = mCur

    End Sub

#End Region

#Region "DocFileName取得"
    ''' <summary>
    ''' Resolves the source document for grid row iCount and sets iDaimonID through GetFileNo. The
    ''' common-number column is tried first: if it is non-empty, GetFileNo accepts it and the built
    ''' file exists, that path is returned. Otherwise the problem-code column is used, and its path
    ''' is returned without an existence check, which is left to the caller. With bAnsFile True and
    ''' a year of 2010 or later, an a is appended before the extension.
    ''' </summary>
    Private Function GetDocFileName(ByVal iCount As Integer, ByRef iDaimonID As Integer, _
                                    Optional ByVal bAnsFile As Boolean = False) As String

        Dim ds As DataSet
        Dim dt As DataTable
        Dim sDocFileName As String
        Dim sFileNo As String
        Dim sDataPath As String
        Dim sRet As String
        Dim sTempDir As String = ""
        Dim sTargetFile As String = ""

        Dim sTempFile As String
        sTempFile = ""

        ds = CType(dgMakeTest.DataSource, DataSet)
        dt = ds.Tables(dgMakeTest.DataMember)

        '件数分のドキュメントファイル名称を取得
        Try

            '１．取得した共通番号が「空」以外の場合　かつ
            '２．共通番号からファイル番号が取得できた時

            sFileNo = CStr(dt.Rows(iCount).Item(pv_ciCol_CommonNo))     '共通番号
            If "" <> sFileNo Then
                ' GetFileNo signals success with an empty return and fills sTempFile and
                ' iDaimonID; a failure here is silent and falls through to the problem code.
                If "" = GetFileNo(sFileNo, sTempFile, iDaimonID) Then

                    ' The path is the data folder for the year, then the application subfolder,
                    ' then a folder named by the first four characters of the number, then the
                    ' file. For a file whose year is 2012 the data folder is sDataDir(12), and an
                    ' answer request adds a before .doc or .jtd.
                    sTargetFile = Strings.Left(sFileNo, 4)
                    sDataPath = strctMySubject.sDataDir(GetYearByFileName(sTempFile) - 2000)
                    If strctMySubject.sInitWpApp.ToLower = "word" Then
                        sTempDir = sDataPath & _
                                   "\Word\" & _
                                   sTargetFile & "\" & sTempFile & _
                                   IIf(bAnsFile = True And 2010 <= GetYearByFileName(sTempFile), "a", "") & ".doc"
                    Else
                        sTempDir = sDataPath & _
                                   "\Ichitaro\" & _
                                   sTargetFile & "\" & sTempFile & _
                                   IIf(bAnsFile = True And 2010 <= GetYearByFileName(sTempFile), "a", "") & ".jtd"
                    End If
                    If "" <> Dir(sTempDir) Then
                        sDocFileName = sTempDir
                        GoTo GetDocFileName_RSExit
                    End If
                End If
            End If

            ' The fallback is the problem-code column, used when the common number is empty,
            ' unknown to GetFileNo, or its file is missing.
            sFileNo = CStr(dt.Rows(iCount).Item(pv_ciCol_MondaiCode))  '問題コード

            sRet = GetFileNo(sFileNo, sTempFile, iDaimonID)
            ' On failure the message from GetFileNo is shown and sTempDir is returned. It is empty
            ' if the common-number step built nothing, or otherwise holds that step's non-existent
            ' path, so the caller's Dir check still reports a missing file.
            If "" <> sRet Then
                MessageBox.Show(sRet, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                sDocFileName = sTempDir
                GoTo GetDocFileName_RSExit
            End If

            sTargetFile = Strings.Left(sFileNo, 4)
            sDataPath = strctMySubject.sDataDir(GetYearByFileName(sTempFile) - 2000)
            If strctMySubject.sInitWpApp.ToLower = "word" Then
                sTempDir = sDataPath & _
                               "\Word\" & _
                               sTargetFile & "\" & sTempFile & _
                               IIf(bAnsFile = True And 2010 <= GetYearByFileName(sTempFile), "a", "") & ".doc"
            Else
                sTempDir = sDataPath & _
                               "\Ichitaro\" & _
                               sTargetFile & "\" & sTempFile & _
                               IIf(bAnsFile = True And 2010 <= GetYearByFileName(sTempFile), "a", "") & ".jtd"
            End If

        Catch ex As Exception
            ' After an exception the function returns whatever path had been built so far,
            ' possibly an empty one.
            MessageBox.Show("(GetDocFileName)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try

        sDocFileName = sTempDir

GetDocFileName_RSExit:
        GetDocFileName = sDocFileName

    End Function
#End Region

#Region "コピー貼り付け(CopyAndPaste_Word)"
    ''' <summary>
    ''' Appends one section to the test document in the Word instance oWordDoc, which is used as the
    ''' Application object. Unless the section is a missing 2010-or-later answer, it opens the
    ''' source, selects the region between the positions found by the JumpRegion helpers, copies it
    ''' and closes the source window, so the test document is active again. It then writes, at the
    ''' end of the test document, the section label chosen by iCount, the heading from
    ''' GetTestOutputInfo and the pasted region or a placeholder, each in its own font.
    ''' </summary>
    Private Sub CopyAndPaste_Word(ByVal sDocFileName As String, ByRef oWordDoc As Object, _
                                  ByVal iFlg As Integer, ByVal iCount As Integer, ByVal iDaimonID As Integer, _
                                  Optional ByVal bAnsExist As Boolean = True)

        Dim iStart As Integer
        Dim iEnd As Integer
        Dim iYear As Integer
        Dim bDocOpen As Boolean

        Try
            ' The year comes from the document path; it selects the bookmark scheme and decides
            ' whether a missing answer becomes a placeholder.
            iYear = GetYearByFileName(sDocFileName)

            With oWordDoc
                bDocOpen = False

                ' The Then branch is empty: for a 2010-or-later answer with no file, nothing is
                ' opened, and only the heading and the placeholder are written below.
                If (2010 <= iYear) And (iFlg = 1) And (bAnsExist = False) Then
                Else

                    .Documents.Open(sDocFileName)

                    '２００３以降の対応
                    If 15 <= .Version Then
                        .ActiveWindow.View.ReadingLayout = False
                    End If

                    bDocOpen = True

                    Call JumpRegionStart_Word(iFlg, iDaimonID, oWordDoc, iYear)

                    ' Goto(3) moves the selection away from the start bookmark before the end
                    ' offset is taken, and that offset becomes the first position of the copied
                    ' range even though it is stored in iEnd.
                    .Selection.Goto(3)

                    iEnd = .Selection.End

                    Call JumpRegionEnd_Word(iFlg, iDaimonID, oWordDoc, iYear)

                    ' The start of the end position bounds the range, so the copy stops just
                    ' before it; SetRange takes the earlier offset first.
                    iStart = .Selection.Start

                    '選択範囲
                    .Selection.SetRange(iEnd, iStart)
                    '選択範囲のコピー
                    .Selection.Copy()
                    'ドキュメントを閉じる
                    .ActiveWindow.Close()

                End If

                ' Cleared before writing into the test document, so a later error does not close
                ' the test document's window in the Catch.
                bDocOpen = False

                ' Moves to the end of the test document and collapses the selection there, so
                ' every section is appended after the previous one.
                .Selection.EndKey(6)
                .Selection.Collapse(0)

                If iFlg = 0 Then
                    ' The label is picked by the row position iCount, not by iDaimonID, so labels
                    ' follow grid order rather than the source document's item number.
                    .Selection.InsertAfter(pv_csBookMarkDocA(iCount))
                Else
                    .Selection.InsertAfter(pv_csBookMarkAnsA(iCount))
                End If

                ' InsertAfter extends the selection over the inserted text, so these font settings
                ' apply to the label just written.
                .Selection.Font.Name = "ＭＳ ゴシック"
                .Selection.Font.Bold = True
                .Selection.Font.Size = 14

                ' Collapsing first keeps the label's formatting when the heading is inserted and
                ' formatted next.
                .Selection.Collapse(0)
                .Selection.InsertAfter(GetTestOutputInfo(iCount))

                .Selection.Font.Name = "ＭＳ ゴシック"
                .Selection.Font.Bold = True
                .Selection.Font.Size = 11

                .Selection.InsertAfter(vbCrLf)
                .Selection.Collapse(0)

                ' Placeholder for a missing 2010-or-later answer; documents from earlier years
                ' never take this branch, because the condition requires a year of 2010 or later.
                If (2010 <= iYear) And (iFlg = 1) And (bAnsExist = False) Then
                    .Selection.InsertAfter("　　収録なし" & vbCrLf)
                    .Selection.Font.Name = "ＭＳ 明朝"
                    .Selection.Font.Bold = False
                    .Selection.Font.Size = 10.5
                    .Selection.Collapse(0)
                Else
                    '貼り付け情報出力
                    .Selection.Paste()

                    ' Problem sections from 2010-or-later files get an extra line break after the
                    ' paste.
                    If (2010 <= iYear) And (iFlg = 0) Then
                        .Selection.InsertAfter(vbCrLf)
                    End If
                End If

                '標準に戻す
                .Selection.Font.Reset()

                ' Answer sections end with an extra paragraph, which separates them from the
                ' section that follows.
                If iFlg = 1 Then
                    .Selection.TypeParagraph()
                End If

            End With

            'iFlgは、０：問題部　１：解答部
        Catch ex As Exception
            ' On error only the source window is closed, and only while it is open; the test
            ' document is kept.
            If bDocOpen Then
                oWordDoc.ActiveWindow.Close()
            End If

            MessageBox.Show("(CopyAndPaste_Word)" & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub
#End Region

#Region "JumpRegionStart_Word"
    ''' <summary>
    ''' Places the Word selection on the bookmark that opens the region to copy. Files from 2004 on
    ''' use a fixed pair of names, index 0 for the problem and 1 for the answer. Older files use
    ''' per-item bookmarks at iDaimonID - 1, so item 3's problem starts at pv_csBookMarkDocA(2). A
    ''' missing bookmark throws to the caller.
    ''' </summary>
    Private Sub JumpRegionStart_Word(ByVal iFlg As Integer, ByVal iDaimonID As Integer, ByRef oWordDoc As Object, ByVal iYear As Integer)

        If 2004 <= iYear Then
            If iFlg = 0 Then
                oWordDoc.Selection.Goto(-1, , , pv_csBookMark_2004(0))
            Else
                oWordDoc.Selection.Goto(-1, , , pv_csBookMark_2004(1))
            End If
        Else
            If iFlg = 0 Then
                oWordDoc.Selection.Goto(-1, , , pv_csBookMarkDocA(iDaimonID - 1))
            Else
                oWordDoc.Selection.Goto(-1, , , pv_csBookMarkAnsA(iDaimonID - 1))
            End If
        End If
    End Sub
#End Region

#Region "JumpRegionEnd_Word"
    ''' <summary>
    ''' Moves the selection to where the copied region stops. From 2010 the region runs to the
    ''' document end. From 2004 to 2009 a problem stops at the answer bookmark and an answer runs to
    ''' the end. Before 2004 it stops at the next item's bookmark, index iDaimonID, one past the
    ''' start. If that bookmark is absent, a problem stops at the first answer bookmark and an
    ''' answer at a bookmark named 【解答】, or else at the document end.
    ''' </summary>
    Private Sub JumpRegionEnd_Word(ByVal iFlg As Integer, ByVal iDaimonID As Integer, ByRef oWordDoc As Object, ByVal iYear As Integer)

        If 2010 <= iYear Then
            oWordDoc.Selection.EndKey(6)       '文末
        ElseIf 2004 <= iYear Then
            If iFlg = 0 Then
                oWordDoc.Selection.Goto(-1, , , pv_csBookMark_2004(1))
            Else
                oWordDoc.Selection.EndKey(6)               '文末
            End If
        Else
            Try
                If iFlg = 0 Then
                    oWordDoc.Selection.Goto(-1, , , pv_csBookMarkDocA(iDaimonID))
                Else
                    oWordDoc.Selection.Goto(-1, , , pv_csBookMarkAnsA(iDaimonID))
                End If
            Catch ex As Exception
                If iFlg = 0 Then
                    oWordDoc.Selection.Goto(-1, , , pv_csBookMarkAnsA(0))
                    oWordDoc.Selection.Goto(3, 3, 1)
                Else
                    Try
                        oWordDoc.Selection.Goto(-1, , , "【解答】")
                    Catch
                        oWordDoc.Selection.EndKey(6)               '文末
                    End Try
                End If
            End Try
        End If

    End Sub
#End Region

#Region "コピー貼り付け(CopyAndPaste_Ichitaro)"
    ''' <summary>
    ''' Ichitaro counterpart of CopyAndPaste_Word, driven through oTaro.TaroLibrary. It opens the
    ''' source, marks a range from the line after the start marker to the start of the line above
    ''' the end marker, copies it with Clip and calls Quit. It then writes the label, heading and
    ''' content at the end of the test document. Fonts are set before each Insert here, whereas the
    ''' Word version formats inserted text afterwards.
    ''' </summary>
    Private Sub CopyAndPaste_Ichitaro(ByVal sDocFileName As String, ByRef oTaro As Object, _
                                      ByVal iFlg As Integer, ByVal iCount As Integer, ByVal iDaimonID As Integer, _
                                      Optional ByVal bAnsExist As Boolean = True)

        Dim iYear As Integer
        Dim bDocOpen As Boolean

        Try

            iYear = GetYearByFileName(sDocFileName)

            With oTaro.TaroLibrary

                bDocOpen = False
                If (2010 <= iYear) And (iFlg = 1) And (bAnsExist = False) Then
                Else

                    ' The same year and bAnsExist test as in the Word version decides whether the
                    ' source is opened at all; the extra arguments are passed by position.
                    oTaro.Documents.Open(sDocFileName, , , , , , , 3)

                    bDocOpen = True

                    Call JumpRegionStart_Ichitaro(iFlg, iDaimonID, oTaro, iYear)

                    '次の行へ移動する
                    .NextLine()

                    '矩形範囲選択
                    .RangeMode = 2
                    ' 範囲始点の設定
                    .RangeStart()
                    Call JumpRegionEnd_Ichitaro(iFlg, iDaimonID, oTaro, iYear)


                    ' CursorUp and StartOfLine pull the range end back to the start of the line
                    ' above the end marker, so that line is left out of the copy.
                    .CursorUp()
                    '行頭へ移動する
                    .StartOfLine(1)
                    ' 範囲終点の設定()
                    .RangeEnd()
                    'クリップボードにコピーする()
                    .Clip()
                    '終了する
                    .Quit()

                End If
                ' Cleared once the source has been quit, so an error while writing does not call
                ' Quit again in the Catch.
                bDocOpen = False

                .JumpEnd()
                ' 文字の書式設定
                .InputFont("ＭＳ ゴシック")
                .InputSizePoint(14)
                .InputBold()

                If iFlg = 0 Then
                    .Insert(pv_csBookMarkDocA(iCount), 0)
                Else
                    .Insert(pv_csBookMarkAnsA(iCount), 0)
                End If

                ' 文字の書式設定
                .InputFont("ＭＳ ゴシック")
                .InputSizePoint(11)
                .InputBold()
                .Insert(GetTestOutputInfo(iCount), 0)
                .InputCharacter()
                ' A return ends the heading line before the content.
                .InsertReturn()

                If (2010 <= iYear) And (iFlg = 1) And (bAnsExist = False) Then
                    '文字の書式設定
                    .InputFont("ＭＳ 明朝")
                    .InputSizePoint(10.5)
                    .InputBold(0)
                    ' The placeholder carries its own two line breaks.
                    .Insert("　　収録なし" & vbCrLf & vbCrLf)
                Else
                    .Paste()
                End If

                ' Answers from files before 2010 get an extra return after the paste and newer
                ' answers do not, unlike the Word version, which adds a paragraph after every
                ' answer.
                If iFlg = 1 And iYear < 2010 Then
                    .InsertReturn()
                End If

            End With

        Catch ex As Exception
            If bDocOpen Then
                ' After a failure, Quit is called while the source is open.
                oTaro.TaroLibrary.Quit()
            End If

            MessageBox.Show("(CopyAndPaste_Ichitaro)" & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub
#End Region

#Region "JumpRegionStart_Ichitaro"
    ''' <summary>
    ''' Same bookmark choice as JumpRegionStart_Word, made through JumpBookmark: the fixed pair from
    ''' 2004 on, and per-item names at iDaimonID - 1 before that.
    ''' </summary>
    Private Sub JumpRegionStart_Ichitaro(ByVal iFlg As Integer, ByVal iDaimonID As Integer, ByRef oTaro As Object, ByVal iYear As Integer)
        If 2004 <= iYear Then
            If iFlg = 0 Then
                oTaro.TaroLibrary.JumpBookmark(pv_csBookMark_2004(0))
            Else
                oTaro.TaroLibrary.JumpBookmark(pv_csBookMark_2004(1))
            End If
        Else
            If iFlg = 0 Then
                oTaro.TaroLibrary.JumpBookmark(pv_csBookMarkDocA(iDaimonID - 1))
            Else
                oTaro.TaroLibrary.JumpBookmark(pv_csBookMarkAnsA(iDaimonID - 1))
            End If
        End If
    End Sub
#End Region

#Region "JumpRegionEnd_Ichitaro"
    ''' <summary>
    ''' Same end-position rules as JumpRegionEnd_Word, without the extra line move in the pre-2004
    ''' problem fallback; the caller's CursorUp and StartOfLine adjust the end afterwards.
    ''' </summary>
    Private Sub JumpRegionEnd_Ichitaro(ByVal iFlg As Integer, ByVal iDaimonID As Integer, ByRef oTaro As Object, ByVal iYear As Integer)

        If 2010 <= iYear Then
            oTaro.TaroLibrary.JumpEnd()       '文末
        ElseIf 2004 <= iYear Then
            If iFlg = 0 Then
                oTaro.TaroLibrary.JumpBookmark(pv_csBookMark_2004(1))
            Else
                oTaro.TaroLibrary.JumpEnd()               '文末
            End If
        Else
            Try
                If iFlg = 0 Then
                    oTaro.TaroLibrary.JumpBookmark(pv_csBookMarkDocA(iDaimonID))
                Else
                    oTaro.TaroLibrary.JumpBookmark(pv_csBookMarkAnsA(iDaimonID))
                End If
            Catch ex As Exception
                If iFlg = 0 Then
                    oTaro.TaroLibrary.JumpBookmark(pv_csBookMarkAnsA(0))
                Else
                    Try
                        oTaro.TaroLibrary.JumpBookmark("【解答】")
                    Catch
                        oTaro.TaroLibrary.JumpEnd()               '文末
                    End Try
                End If
            End Try
        End If

    End Sub
#End Region

#Region "選択(SelectR)"
    ''' <summary>
    ''' Selects from page p, row r, to the current cursor position: it records where the cursor is,
    ''' jumps to (p, r) to start the range, jumps back to end it, then calls AdvancedRange.
    ''' RangeMode is set to 2, as in CopyAndPaste_Ichitaro.
    ''' </summary>
    Private Sub SelectR(ByVal oTaro As Object, ByVal p As Integer, ByVal r As Integer)
        Dim iCurrentPage As Integer
        Dim iCurrentRow As Integer

        Try
            With oTaro.TaroLibrary

                iCurrentPage = .GetPage()
                iCurrentRow = .GetRow()
                .Jump(p, r)
                .RangeMode = 2
                .RangeStart()
                .Jump(iCurrentPage, iCurrentRow)
                .RangeEnd()
                .AdvancedRange()

            End With
        Catch ex As Exception
            MessageBox.Show("(SelectR)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try

    End Sub
#End Region

#Region "テスト作成ファイル作成可能チェック"
    ''' <summary>
    ''' Decides whether a section is built. When sTestMakeOption is auto, compared
    ''' case-insensitively, every section goes ahead without a prompt. Otherwise an OK/Cancel box
    ''' names the section label for position iCount out of iMondaiSu rows; OK builds it and Cancel
    ''' skips it. If anything throws, the error is shown and the function returns False, the Boolean
    ''' default, so the section is skipped.
    ''' </summary>
    Private Function MakeEnable(ByVal iMondaiSu As Integer, ByVal iCount As Integer, ByVal iFlg As Integer) As Boolean

        Dim sDaimonName As String

        Try

            '作成確認メッセージを表示しない場合
            If strctMySubject.sTestMakeOption.ToLower = "auto" Then
                MakeEnable = True
                Exit Function
            End If

            If iFlg = 0 Then
                sDaimonName = pv_csBookMarkDocA(iCount)
            Else
                sDaimonName = pv_csBookMarkAnsA(iCount)
            End If

            Select Case MessageBox.Show("全" & iMondaiSu & "問中、" & sDaimonName & "を処理します", "Confirm", MessageBoxButtons.OKCancel)
                Case DialogResult.OK
                    MakeEnable = True
                    Exit Function
                Case DialogResult.Cancel
                    MakeEnable = False
                    Exit Function
            End Select

        Catch ex As Exception
            MessageBox.Show("(MakeEnable)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try

    End Function
#End Region

#Region "AddHistoryTable "
    ''' <summary>
    ''' Writes one history record per grid row; all records share a new test ID and the same
    ''' timestamp, and each gets its own key. Keys and the ID start one past the current maximums,
    ''' so a maximum key of 41 and a maximum ID of 7 with three rows give keys 42, 43 and 44, ID 8
    ''' and set name 8. A non-empty return from either maximum lookup ends the function with that
    ''' code; otherwise it returns the result of the last AddTestLogIndex call.
    ''' </summary>
    Private Function AddHistoryTable(ByRef sErrMsg As String) As String

        Dim iRowIndex As Integer
        Dim dateDate As System.DateTime
        Dim iTestKey As Integer
        Dim iTestID As Integer
        Dim sRet As String = ""
        Dim HistryIndex As HISTORYINDEX = New HISTORYINDEX()

        Dim ds As DataSet
        Dim dt As DataTable

        Try

            ds = CType(dgMakeTest.DataSource, DataSet)
            dt = ds.Tables(dgMakeTest.DataMember)

            ' Taken once, so every row of this test records the same time.
            dateDate = Now

            'テストキー設定処理
            sRet = GetMaxTestRenban(iTestKey, sErrMsg)
            If sRet <> "" Then
                AddHistoryTable = sRet
                Exit Function
            End If

            'テストID設定処理
            sRet = GetMaxTestID(iTestID, sErrMsg)
            If sRet <> "" Then
                AddHistoryTable = sRet
                Exit Function
            End If

            iTestKey = iTestKey + 1
            iTestID = iTestID + 1

            For iRowIndex = 0 To dt.Rows.Count - 1
                'テスト作成情報インデックス設定
                HistryIndex.iTestKey = iTestKey
                HistryIndex.iTestID = iTestID
                HistryIndex.dateDate = dateDate
                HistryIndex.sFileNo = dt.Rows(iRowIndex).Item(pv_ciCol_MondaiCode) & ""
                HistryIndex.sNendoCode = dt.Rows(iRowIndex).Item(pv_ciCol_Nendo) & ""
                HistryIndex.sDaigakumei = dt.Rows(iRowIndex).Item(pv_ciCol_UnivName) & ""
                HistryIndex.sNitteiHoushiki = dt.Rows(iRowIndex).Item(pv_ciCol_Nittei) & ""
                HistryIndex.sGakubuGakka = dt.Rows(iRowIndex).Item(pv_ciCol_GakubuGakka) & ""
                ' The problem number is the last character of the problem code read as a
                ' hexadecimal digit, so 7 gives 7 and B gives 11.
                HistryIndex.iMondaiNo = Val("&H" & Strings.Right(CStr(dt.Rows(iRowIndex).Item(pv_ciCol_MondaiCode)), 1))
                ' Blank memo and search-condition cells are replaced in the table itself by a
                ' single space, which the grid then shows, before they are copied to the record.
                If Len(dt.Rows(iRowIndex).Item(pv_ciCol_Memo) & "") = 0 Then
                    dt.Rows(iRowIndex).Item(pv_ciCol_Memo) = " "
                End If
                HistryIndex.sMemo = dt.Rows(iRowIndex).Item(pv_ciCol_Memo) & ""
                If Len(dt.Rows(iRowIndex).Item(pv_ciCol_Joken) & "") = 0 Then
                    dt.Rows(iRowIndex).Item(pv_ciCol_Joken) = " "
                End If
                HistryIndex.sFindItems = CStr(dt.Rows(iRowIndex).Item(pv_ciCol_Joken))
                HistryIndex.sDaimonNo = dt.Rows(iRowIndex).Item(pv_ciCol_MondaiCode) & ""
                HistryIndex.sKousyuName = dt.Rows(iRowIndex).Item(pv_ciCol_KousyuMei) & ""
                HistryIndex.sPrefName = dt.Rows(iRowIndex).Item(pv_ciCol_PrefName) & ""
                HistryIndex.sCommonNo = dt.Rows(iRowIndex).Item(pv_ciCol_CommonNo) & ""
                HistryIndex.sSetName = iTestID.ToString & ""

                '採番された値の加算
                iTestKey = iTestKey + 1

                'テスト作成情報インデックス登録
                sRet = AddTestLogIndex(HistryIndex, sErrMsg)

            Next


        Catch ex As Exception
            MessageBox.Show("(AddHistoryTable)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try

        AddHistoryTable = sRet

    End Function
#End Region

#Region "[講語別]ラジオボタンチェック時のCheckedChangedイベント(jyununo変更)"
    ''' <summary>
    ''' PerformClick makes the picture act like its radio button, so checking and the CheckedChanged
    ''' that follows happen exactly as for a direct click.
    ''' </summary>
    Private Sub picKougo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picKougo.Click
        Me.rdoKougo.PerformClick()
    End Sub
#End Region

#Region "[別々]ラジオボタンチェック時のCheckedChangedイベント(jyununo変更)"
    Private Sub picBetubetu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBetubetu.Click
        Me.rdoBetubetu.PerformClick()
    End Sub
#End Region

#Region "[問題のみ]ラジオボタンチェック時のCheckedChangedイベント(jyununo変更)"
    Private Sub picMondaiOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMondaiOnly.Click
        Me.rdoMondaiOnly.PerformClick()
    End Sub
#End Region

#Region "[解答のみ]ラジオボタンチェック時のCheckedChangedイベント(jyununo変更)"
    Private Sub picKaitouOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picKaitouOnly.Click
        Me.rdoKaitouOnly.PerformClick()
    End Sub

    Private Sub rdoKougo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoKougo.CheckedChanged
        ' CheckedChanged fires on both checking and unchecking, so a mode change calls
        ' ViewOutputLayout for the old button and the new one; codes 1 to 4 follow the order of
        ' the four buttons.
        Call ViewOutputLayout(Me.rchJunjoSample, 1)
    End Sub

    Private Sub rdoBetubetu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoBetubetu.CheckedChanged
        Call ViewOutputLayout(Me.rchJunjoSample, 2)
    End Sub

    Private Sub rdoMondaiOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoMondaiOnly.CheckedChanged
        Call ViewOutputLayout(Me.rchJunjoSample, 3)
    End Sub

    Private Sub rdoKaitouOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoKaitouOnly.CheckedChanged
        Call ViewOutputLayout(Me.rchJunjoSample, 4)
    End Sub
#End Region

End Class
