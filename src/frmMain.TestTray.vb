' Drives the main form's result grid dgResult, its tray grid dgWel and the history tree tvHistory.
' Only one grid is highlighted at a time: grdResultActive and grdWelActive share pv_iActiveGrid (0
' for dgResult, 1 for dgWel) to swap selection colours, refresh the preview and take focus.
' dgWel_MouseDown stores the hit row and column in pv_iWelMouseDownRow and pv_iWelMouseDownCol,
' and dgWel_MouseUp reads them. A press and release on different rows swaps those rows, and a
' press and release on the same column-0 cell toggles its check. Most handlers catch exceptions
' and show Err.Number and Err.Description in a message box.
Option Strict Off
Option Explicit On 


Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
#Region "メンバー宣言"

#End Region
#Region "全行選択／非選択クリック処理 (btnAllChecked_Click) "
    '
    '機能:　全ての行を選択　/　非選択        　
    '
	Private Sub AllRowCheckControl(ByVal bFlg As Boolean)
        ' Sets the check column pb_sMappingNameTbl1(0) of dgResult's bound rows to bFlg, but only
        ' on rows whose pb_sMappingNameTbl1(4) value passes IsDataSetup; other rows keep their
        ' check. The form controls, the grid and the cursor are locked for the loop and restored
        ' both after it and in the Catch. A failure midway therefore still leaves the form usable,
        ' and rows already written keep their new value.
        Dim iRow As Integer
        Dim iRowCount As Integer
        Dim iCurTableIndex As Integer
        Dim tmpDs As System.Data.DataSet = Nothing
        Dim tmptbl As System.Data.DataTable = Nothing
        Try
            DelFocus()
            EnabledFormControl(False)
            Me.Cursor = Cursors.WaitCursor
            ' With Option Strict Off this is a runtime cast, so a DataSource that is not a DataSet
            ' throws into the Catch. The table is picked by the grid's current DataMember.
            tmpDs = dgResult.DataSource
            tmptbl = tmpDs.Tables(dgResult.DataMember)
            iRowCount = tmptbl.Rows.Count
            dgResult.Enabled = False

            For iRow = 0 To iRowCount - 1
                ' The year is read from the same table row that is written, whatever order the grid
                ' shows.
                iCurTableIndex = tmptbl.Rows(iRow).Item(pb_sMappingNameTbl1(4))
                'データの設定された列だけ有効にする。
                If True = IsDataSetup(iCurTableIndex) Then
                    ' The cell value is compared with bFlg late-bound; rows that already hold bFlg
                    ' get no assignment at all.
                    If tmptbl.Rows(iRow).Item(pb_sMappingNameTbl1(0)) <> bFlg Then
                        tmptbl.Rows(iRow).Item(pb_sMappingNameTbl1(0)) = bFlg
                    End If
                End If
            Next iRow
            ' Rebinds the grid to the same DataSet under the member "t_MainIndex", which refreshes
            ' the displayed checks before the grid is enabled again.
            dgResult.SetDataBinding(tmpDs, "t_MainIndex")
            dgResult.Enabled = True
            Me.Cursor = Cursors.Default
            EnabledFormControl(True)
        Catch ex As System.Exception
            Me.Cursor = Cursors.Default
            dgResult.Enabled = True
            EnabledFormControl(True)
            MessageBox.Show("(btnAllChecked_Click)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub
#End Region
#Region "クリック等によるアクティブグリッド変更時の処理 (grdResultActive,grdWelActive) "
    '
    '機能:　クリック等によるアクティブグリッド変更時の処理　　
    '戻り値： Boolean クリック処理を行った時：True  アクティブグリッドが変化に無い時:False 
    '             
    Private Function grdResultActive() As Boolean
        ' Defaults to False, which is also what the caller gets when an exception is caught below.
        ' grdWelActive is the mirror of this method.
        grdResultActive = False
        Try
            ' Colours change only on a switch from dgWel: the inactive grid's selection becomes
            ' light grey with black text and the active grid's becomes royal blue with white. The
            ' result is True only in this case.
            If pv_iActiveGrid <> 0 Then
                pv_iActiveGrid = 0
                With dgWel
                    .TableStyles.Item(0).SelectionBackColor = Color.LightGray
                    .TableStyles.Item(0).SelectionForeColor = Color.Black
                End With
                With dgResult
                    .TableStyles.Item(0).SelectionBackColor = Color.RoyalBlue
                    .TableStyles.Item(0).SelectionForeColor = Color.White
                End With
                grdResultActive = True
            End If
            ' Runs whether or not the grid changed, so every activation refreshes the preview for
            ' dgResult's current row and moves focus to dgResult.
            ShowCurrentPreview(dgResult, IsOtherSelectedResult(dgResult.CurrentCell.RowNumber))
            dgResult.Focus()
        Catch ex As Exception
            MessageBox.Show("frmMain:grdResultActive：" & CStr(Err.Number) & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region
#Region "ダブルブッキング（同一問題の複数選択）を行っていないか調べる (CheckDoubleBooking) "
    ''' <summary>
    ''' Returns True when sMondaiCode is not yet in the tray and False when it is. It compares
    ''' column 22 of each row in dgWel's bound table, and the first match returns False. Example:
    ''' with codes A, B and C in the tray, B stops at row 1 and gives False, while D passes all
    ''' three rows and gives True. An empty tray gives True. A caught exception ends without a
    ''' Return, so it also yields False.
    ''' </summary>
    Private Function CheckDoubleBooking(ByVal sMondaiCode As String) As Boolean
        Dim dsRet As System.Data.DataSet = CType(dgWel.DataSource, System.Data.DataSet)
        Dim tblRet As System.Data.DataTable = dsRet.Tables(dgWel.DataMember)
        Dim i As Integer
        Dim iMaxRows As Integer
        Try
            iMaxRows = tblRet.Rows.Count
            For i = 0 To iMaxRows - 1
                If tblRet.Rows(i).Item(22) = sMondaiCode Then
                    Return (False)
                End If
            Next

            Return True
        Catch ex As Exception
            MessageBox.Show("(CheckDoubleBooking)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラー")
        End Try
    End Function
#End Region
#Region "この問題の年度のデータがセットアップされていない場合 True を返す (CheckNendoNotInstall) "
    ''' <summary>
    ''' Returns True when the code's year has no data. It first checks for an empty sDataDir entry
    ''' for that year, then reads the pb_bRefNone flag for that year.
    ''' </summary>
    Private Function CheckNendoNotInstall(ByVal sMondaiCode As String) As Boolean
        CheckNendoNotInstall = False
        Try
            ' sDataDir is indexed by year minus 2000, so a 2010 code reads element 10. An index
            ' outside the array throws, and the Catch reports it while the result stays False.
            If "" = strctMySubject.sDataDir(GetYearByFileName(sMondaiCode) - 2000) Then
                CheckNendoNotInstall = True
                Exit Function
            End If
            ' Only the years 2000 to 2012 have a flag; any other year that passed the directory
            ' check keeps the False set at the start.
            Select Case GetYearByFileName(sMondaiCode)
                Case 2012
                    CheckNendoNotInstall = pb_bRefNone2012
                Case 2011
                    CheckNendoNotInstall = pb_bRefNone2011
                Case 2010
                    CheckNendoNotInstall = pb_bRefNone2010
                Case 2009
                    CheckNendoNotInstall = pb_bRefNone2009
                Case 2008
                    CheckNendoNotInstall = pb_bRefNone2008
                Case 2007
                    CheckNendoNotInstall = pb_bRefNone2007
                Case 2006
                    CheckNendoNotInstall = pb_bRefNone2006
                Case 2005
                    CheckNendoNotInstall = pb_bRefNone2005
                Case 2004
                    CheckNendoNotInstall = pb_bRefNone2004
                Case 2003
                    CheckNendoNotInstall = pb_bRefNone2003
                Case 2002
                    CheckNendoNotInstall = pb_bRefNone2002
                Case 2001
                    CheckNendoNotInstall = pb_bRefNone2001
                Case 2000
                    CheckNendoNotInstall = pb_bRefNone2000
            End Select
        Catch ex As System.Exception
            MessageBox.Show("(CheckNendoNotInstall)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラー")
        End Try
    End Function
#End Region
#Region "MouseDownイベント (dgWel_MouseDown)"
    Private Sub dgWel_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgWel.MouseDown
        Dim bEnableFlg As Boolean
        Dim iCurRow As Integer
        Dim iCurCol As Integer
        Dim iMaxRows As Integer
        Dim dsRet As System.Data.DataSet
        Dim tblRet As System.Data.DataTable
        Dim htThisTest As DataGrid.HitTestInfo
        Dim bMultiAccess As Boolean
        Try
            ' With an empty tray the menu items are disabled and nothing else runs, grdWelActive
            ' included.
            If 0 = GetRecordsCount(dgWel) Then
                'レコードがないときは処理しない
                conMenuTray_TrayDel.Enabled = False
                conMenuTray_PDF.Enabled = False
                conMenuTray_Text.Enabled = False
                conMenuTray_WpTan.Enabled = False
                conMenuTray_WpAll.Enabled = False
                Exit Sub
            End If
            ' HitTest gives Row -1 off the data rows (for example on the column header) and Column
            ' -1 on the row header. Both are kept in form fields because dgWel_MouseUp compares
            ' them with the release point.
            htThisTest = CType(sender, DataGrid).HitTest(e.X, e.Y)
            pv_iWelMouseDownRow = htThisTest.Row
            pv_iWelMouseDownCol = htThisTest.Column

            'アクティブセルの位置を取得する。
            iCurRow = dgWel.CurrentCell.RowNumber()
            iMaxRows = GetRecordsCount(dgWel)
            Select Case e.Button
                Case MouseButtons.Right
                    bMultiAccess = False
                    If pv_iWelMouseDownRow = -1 Then
                        bEnableFlg = False  'コンテキストメニューの各アイテムを選択不能にする
                    Else
                        'ヘッダー以外で右Down時
                        If -1 = pv_iWelMouseDownCol Then
                            If My.Computer.Keyboard.ShiftKeyDown _
                                    OrElse My.Computer.Keyboard.CtrlKeyDown Then
                                'Shift or Cltキーが押されていれば、元の選択行を選択したままにする。
                                bMultiAccess = True
                            ElseIf IsMultiSelectedTray() Then
                                '複数行が選択されていれば、元の選択行を選択したままにする。
                                bMultiAccess = True
                            Else    'ヘッダー以外の列で右ボタンが押された時、単行の選択解除して対象の行をアクティブに。
                                UnselectedTray(pv_iWelMouseDownRow)
                            End If
                        End If
                        bEnableFlg = True
                        dgWel.CurrentRowIndex = pv_iWelMouseDownRow
                    End If
                    If bMultiAccess Then
                        conMenuTray_PDF.Visible = False
                        conMenuTray_Text.Visible = False
                        conMenuTray_WpTan.Visible = False
                        conMenuTray_WpAll.Visible = False
                        conMenuTray_AllCheckOn.Visible = True
                        conMenuTray_AllCheckOff.Visible = True
                    Else
                        conMenuTray_PDF.Visible = True
                        conMenuTray_Text.Visible = True
                        conMenuTray_WpTan.Visible = True
                        conMenuTray_WpAll.Visible = True
                        conMenuTray_AllCheckOn.Visible = False
                        conMenuTray_AllCheckOff.Visible = False
                        ' TrayDel is changed only in this single-row layout; in the all-check
                        ' layout it keeps its previous state.
                        conMenuTray_TrayDel.Enabled = bEnableFlg
                        conMenuTray_PDF.Enabled = bEnableFlg
                        If -1 <> pv_iWelMouseDownRow Then
                            ' Column 4 of the pressed row is read with CInt: the value 2000
                            ' disables the Text item, and any other value enables it.
                            If CInt(dgWel.Item(pv_iWelMouseDownRow, 4)) = 2000 Then
                                conMenuTray_Text.Enabled = False
                            Else
                                conMenuTray_Text.Enabled = True
                            End If
                        Else
                            conMenuTray_Text.Enabled = False
                        End If
                        conMenuTray_WpTan.Enabled = bEnableFlg
                        conMenuTray_WpAll.Enabled = bEnableFlg
                    End If
                Case MouseButtons.Left
                    'ヘッダー以外で左Down時
                    If -1 = pv_iWelMouseDownRow Then Exit Sub
                    ' A left press on a data cell past column 0 moves the current row to the
                    ' pressed row and unselects the old row. Column 0 and the row header leave the
                    ' current row alone, so dgWel_MouseUp can toggle the check at column 0.
                    If 0 < pv_iWelMouseDownCol AndAlso iCurRow <> pv_iWelMouseDownRow Then
                        '人工的に１行チェックを入れる
                        dgWel.UnSelect(iCurRow)
                        dgWel.CurrentRowIndex = pv_iWelMouseDownRow
                    End If
            End Select
            ' Reached for both buttons unless a left press was off the data rows, which exits
            ' above.
            grdWelActive()
        Catch ex As Exception
            MessageBox.Show("frmMain:dgWel_MouseDown：" & CStr(Err.Number) & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
#Region "MouseUpイベント (dgWel_MouseUp)"
    ''' <summary>
    ''' Completes a left-button gesture started in dgWel_MouseDown. Example: pressing on row 2 and
    ''' releasing on row 5 calls SwapRecord(2, 5, ...), unselects row 2 and makes row 5 current.
    ''' Pressing and releasing on row 3, column 0 flips that row's check value, and the same gesture
    ''' on another column does nothing. Other buttons are ignored.
    ''' </summary>
    Private Sub dgWel_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgWel.MouseUp
        Dim iCurRow As Integer
        Dim iCurCol As Integer
        Dim htThisTest As DataGrid.HitTestInfo
        Try
            'レコードがないとき処理しない
            If 0 = GetRecordsCount(dgWel) Then Exit Sub
            htThisTest = CType(sender, DataGrid).HitTest(e.X, e.Y)
            iCurRow = htThisTest.Row
            iCurCol = htThisTest.Column
            If e.Button = MouseButtons.Left Then
                'ヘッダー以外で左ボタンが押された時、単行チェック
                ' A press on the header or a blank part (row -1) starts no swap either.
                If iCurRow < 0 Or pv_iWelMouseDownRow < 0 Then
                    'ブランク部で左ボタンが押された時、何もしない
                Else
                    If iCurRow <> pv_iWelMouseDownRow Then
                        'ＭｏｕｓｅＵｐとＭｏｕｓｅＤｏｗｎの行が異なる時、その行の入れ替えを行う
                        SwapRecord(pv_iWelMouseDownRow, iCurRow, dgWel, UBound(pb_sMappingNameTbl1))
                        If pv_iWelMouseDownRow <> iCurRow Then
                            dgWel.UnSelect(pv_iWelMouseDownRow)
                            dgWel.CurrentRowIndex = iCurRow
                        End If
                    Else 'MouseDownとMouseUpが同じ行
                        If 0 = iCurCol Then
                            'チェックボックスのトグル
                            dgWel.Item(iCurRow, 0) = Not (dgWel.Item(iCurRow, 0))
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("frmMain:dgWel_MouseUp：" & CStr(Err.Number) & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
	End Sub
#End Region
#Region "Paintイベント (dgWel_Paint)"
    Private Sub dgWel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles dgWel.Paint
        Try
            ' Re-selects the current row on every repaint; any error is dropped silently, so
            ' painting never shows a dialog.
            dgWel.Select(dgWel.CurrentCell.RowNumber)
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region "現在のセル位置が変わった時 (dgWel_CurrentCellChanged) "
    Private Sub dgWel_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgWel.CurrentCellChanged
        Dim iCurRow As Integer
        Try
            ' While pv_bMultiRowAccessed is True, cell moves cause no activation or preview.
            If pv_bMultiRowAccessed Then Exit Sub
            ' Columns past 8 never stay current: the cell moves to column 0 of the same row.
            ' Assigning CurrentCell can raise this event again, and that nested call sees column 0
            ' and does not reassign.
            If 8 < dgWel.CurrentCell.ColumnNumber Then
                dgWel.CurrentCell = New DataGridCell(dgWel.CurrentCell.RowNumber, 0)
            End If
            grdWelActive()
            ShowCurrentPreview(dgWel, IsOtherSelectedTray(dgWel.CurrentCell.RowNumber))

        Catch ex As Exception
            MessageBox.Show("frmMain:dgWel_CurrentCellChanged：" & CStr(Err.Number) & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
#Region "DataSourceChanged (dgWel_DataSourceChanged)"
    '対象データの追加・削除・順位変更後に呼ばれるイベント
    Private Sub dgWel_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgWel.DataSourceChanged
        Try
            ' These stored values refer to the replaced data, so they are reset to Nothing and 0.
            pv_grdPrevDataBef = Nothing
            pv_iPrevRowBef = 0
        Catch ex As System.Exception
            MessageBox.Show("frmMain:dgWel_DataSourceChanged：" & CStr(Err.Number) & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
#Region "クリック等によるアクティブグリッド変更時の処理 (grdResultActive,grdWelActive) "
    '
    '機能:　クリック等によるアクティブグリッド変更時の処理　　
    '戻り値： Boolean クリック処理を行った時：True  アクティブグリッドが変化に無い時:False 
    '             
    Private Function grdWelActive() As Boolean
        ' Mirrors grdResultActive with pv_iActiveGrid set to 1: dgResult is dimmed and dgWel
        ' highlighted. The result is True only on a switch, and the preview and focus always
        ' follow dgWel's current row.
        grdWelActive = False
        Try
            If pv_iActiveGrid <> 1 Then
                pv_iActiveGrid = 1
                With dgResult
                    .TableStyles.Item(0).SelectionBackColor = Color.LightGray
                    .TableStyles.Item(0).SelectionForeColor = Color.Black
                End With
                With dgWel
                    .TableStyles.Item(0).SelectionBackColor = Color.RoyalBlue
                    .TableStyles.Item(0).SelectionForeColor = Color.White
                End With
                grdWelActive = True
            End If
            ShowCurrentPreview(dgWel, IsOtherSelectedTray(dgWel.CurrentCell.RowNumber))
            dgWel.Focus()
        Catch ex As Exception
            MessageBox.Show("frmMain:grdWelActive：" & CStr(Err.Number) & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region
#Region "上へボタンクリック (btnUp_Click) "
    '２つのレコードを入れ替える。
	Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Dim iCurRow As Integer
        Dim iMaxRows As Integer
        ActiveControl = txtDummy 'コンボボックスのフォーカスアウトのため
		' Lets the focus change and its pending events finish before the rows are read.
		Application.DoEvents()
        Try
            'レコードがないとき処理しない
            If 0 = GetRecordsCount(dgWel) Then Exit Sub
            iMaxRows = GetRecordsCount(dgWel)
            iCurRow = dgWel.CurrentCell.RowNumber
            ' The top row cannot move up. Example: with row 3 current, rows 3 and 2 are swapped,
            ' row 3 is unselected and row 2 becomes current. At row 0 nothing moves, but
            ' grdWelActive still runs.
            If 0 < iMaxRows And 0 < iCurRow Then
                PlaySound("Click4.wav")
                SwapRecord(iCurRow, iCurRow - 1, dgWel, UBound(pb_sMappingNameTbl1))
                dgWel.UnSelect(iCurRow)
                'カレントデータグリッドを１行上に。
                dgWel.CurrentRowIndex = dgWel.CurrentRowIndex - 1
            End If
            grdWelActive()
        Catch ex As System.Exception
            MessageBox.Show("frmMain:btnUp_Click：" & CStr(Err.Number) & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
	End Sub
#End Region
#Region "下へボタンクリック (btnDown_Click) "
    '２つのレコードを入れ替える。
	Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Dim iCurRow As Integer
        Dim iMaxRow As Integer
        ActiveControl = txtDummy 'コンボボックスのフォーカスアウトのため
		Application.DoEvents()
        Try
            'レコードがないとき処理しない
            If 0 = GetRecordsCount(dgWel) Then Exit Sub
            iMaxRow = GetRecordsCount(dgWel)
            iCurRow = dgWel.CurrentCell.RowNumber
            ' The last row, index iMaxRow - 1, cannot move down: with 5 rows, rows 0 to 3 each
            ' swap with the next row and row 4 stays put.
            If 0 < iMaxRow And iCurRow < iMaxRow - 1 Then
                PlaySound("Click4.wav")
                SwapRecord(iCurRow, iCurRow + 1, dgWel, UBound(pb_sMappingNameTbl1))
                dgWel.UnSelect(iCurRow)
                'カレントデータグリッドを１行下に。
                dgWel.CurrentRowIndex = dgWel.CurrentRowIndex + 1
            End If
            grdWelActive()
        Catch ex As System.Exception
            MessageBox.Show("frmMain:btnDown_Click：" & CStr(Err.Number) & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
#Region "履歴ツリー操作のためのサブルーチン (CleartvHistory,SetHistoryTree) "
    '
    '機能:　履歴ツリーの操作をするためのサブルーチン　　
    '
    '機能：　履歴ツリーの初期化を行う　　
    Private Sub CleartvHistory()
        tvHistory.Nodes.Clear()
    End Sub
    '機能：　履歴ツリーの内容を設定する　　
    '      
    Private Sub SetHistoryTree()
        ' Rebuilds tvHistory from GetAllHistory as three levels: one node per date, under it one
        ' node per test, and under that one leaf per entry with seven fields joined by "|". A test
        ' node shows its trimmed set name, or its test ID when the name is blank. A new date or
        ' test node starts only when the value differs from the previous entry, so entries must
        ' arrive grouped by date and then by test ID.
        Dim i As Integer
        Dim iMaxIndex As Integer
        Dim iLeft As Integer
        Dim iTop As Integer
        Dim iListLen As Integer
        Dim tvhistoryindex() As HISTORYINDEX
        Dim sBuff As String
        Dim sBuffTmp As String
        Dim sRetCode As String
        Dim sPrintedDataString As String
        Dim iTestGcnt As Integer
        Dim iTestRcnt As Integer
        Dim iTestID As Integer
        Dim iTestIDTmp As Integer
        sPrintedDataString = ""
        tvhistoryindex = Nothing
        sBuffTmp = ""
        iTestRcnt = 0
        Try
            '履歴ツリー初期化
            CleartvHistory()
            tvHistory.Refresh()
            sRetCode = GetAllHistory(tvhistoryindex, sPrintedDataString)
            ' A non-empty return code means failure: a message is shown and the tree stays
            ' cleared.
            If sRetCode <> "" Then
                System.Windows.Forms.MessageBox.Show("(SetHistoryTree)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            iMaxIndex = UBound(tvhistoryindex)
            iTestGcnt = -1
            ' iTestGcnt indexes the current date node and iTestRcnt the test node inside it.
            ' Example: entries (A, 7), (A, 7), (A, 9), (B, 9) give date A with test 7 holding two
            ' leaves and test 9 holding one. Date B then gets its own test 9 node, because
            ' iTestIDTmp resets to 0 at each new date.
            For i = 0 To iMaxIndex
                ' The date format "yyyy/MM/dd" always gives 10 characters, so this Mid keeps the
                ' whole date. For example, "2012/04/05" stays intact.
                sBuff = Mid(tvhistoryindex(i).dateDate.ToString("yyyy/MM/dd"), 1, 10)
                '日付が前行と異なる場合、ツリーリストに追加して、カウントを一つ上げる。
                If sBuffTmp <> sBuff Then
                    tvHistory.Nodes.Add(sBuff)
                    sBuffTmp = sBuff
                    iTestGcnt = iTestGcnt + 1
                    iTestIDTmp = 0
                    iTestRcnt = -1
                End If
                iTestID = tvhistoryindex(i).iTestID
                If iTestIDTmp <> iTestID Then '問題セットが前行と異なる場合、ツリーリストに追加して、カウントを１上げる
                    If Trim(tvhistoryindex(i).sSetName) = "" Then
                        tvHistory.Nodes.Item(iTestGcnt).Nodes.Add(CStr(iTestID))
                    Else
                        tvHistory.Nodes.Item(iTestGcnt).Nodes.Add(Trim(tvhistoryindex(i).sSetName))
                    End If
                    iTestIDTmp = iTestID
                    iTestRcnt = iTestRcnt + 1
                End If
                tvHistory.Nodes.Item(iTestGcnt).Nodes.Item(iTestRcnt).Nodes.Add(tvhistoryindex(i).sDaimonNo & "|" & tvhistoryindex(i).sNendoCode & "|" & tvhistoryindex(i).sKousyuName & "|" & tvhistoryindex(i).sPrefName & "|" & tvhistoryindex(i).sDaigakumei & "|" & tvhistoryindex(i).sGakubuGakka & "|" & tvhistoryindex(i).sNitteiHoushiki)
            Next i
        Catch ex As System.Exception
            MessageBox.Show("(SetHistoryTree)エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub
#End Region
#Region "履歴ツリーのマウスダウンイベント ( tvHistory_MouseDown ) "
	Private Sub tvHistory_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles tvHistory.MouseDown
        Dim iLevel As Integer
        Try
            pv_TvnSelectedNode = tvHistory.GetNodeAt(eventArgs.X, eventArgs.Y)    '右クリックされてアクティブになったノードを記録
            ' A press on empty space disables all three menu items and leaves pv_sTvFullPath as it
            ' was.
            If IsNothing(pv_TvnSelectedNode) Then
                conMenuTrVw_NameChg.Enabled = False
                conMenuTrVw_Kakunou.Enabled = False
                conMenuTrVw_DeleteNode.Enabled = False
                Exit Sub
            End If
            pv_sTvFullPath = pv_TvnSelectedNode.FullPath
            iLevel = GetNodeLevel(pv_sTvFullPath)
            ' Only nodes that GetNodeLevel rates as level 1 allow label editing and NameChg;
            ' Kakunou and DeleteNode are enabled for any node hit.
            If 1 = iLevel Then
                '名前の変更('ラベルの編集NodeLabelEditEventArgs オブジェクト') 可
                tvHistory.LabelEdit = True
                conMenuTrVw_NameChg.Enabled = True
                conMenuTrVw_Kakunou.Enabled = True
                conMenuTrVw_DeleteNode.Enabled = True
            Else
                '名前の変更('ラベルの編集NodeLabelEditEventArgs オブジェクト') 不可
                tvHistory.LabelEdit = False
                conMenuTrVw_NameChg.Enabled = False
                conMenuTrVw_Kakunou.Enabled = True
                conMenuTrVw_DeleteNode.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show("frmMain:tvHistory_MouseDown：" & CStr(Err.Number) & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
	End Sub
#End Region
#Region "履歴ツリーノードラベル編集開始前イベント ( tvHistory_BeforeLabelEdit ) "
	''' <summary>
	''' Keeps the node about to be edited in pv_TvnBeforeEditNode. A node with empty text is not
	''' stored, so the field keeps the previous node.
	''' </summary>
	Private Sub tvHistory_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvHistory.BeforeLabelEdit
        '機能；履歴ツリーのノードの編集開始前イベント
        If eventArgs.Node.Text <> "" Then
            pv_TvnBeforeEditNode = eventArgs.Node
        End If
	End Sub
#End Region

End Class
