' Holds selection helpers for two DataGrids, dgResult and dgWel, and the editing context menu of
' the rich text box rtxtKaniHyouji. For a given row index, the IsOtherSelected functions report
' whether any other row of their grid is selected, and the Unselected subs clear selection on
' every other row. All four helpers suspend layout, save the current cell, scan the bound rows on
' both sides of the index, then put the saved cell back and resume layout. The context menu's
' Opening handler enables each item from the box's current state, and each Click handler passes
' straight to the matching RichTextBox edit call.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "他の結果スプレッドや他のトレイのセルに選択している場合、その選択を除外する"

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 他の結果スプレッドや他のトレイのセルに選択している場合、その選択を除外する
    ''' </summary>
    ''' <param name="iRowIndex"></param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Function IsOtherSelectedResult(ByVal iRowIndex As Integer) As Boolean
        ' Stays False unless a selected row other than iRowIndex is found, so a caught exception
        ' also yields False.
        Dim bolRtn As Boolean = False
        Dim objColumnIdx As Object
        Dim intRowCount As Integer
        Dim objRowIdx As Object

        Try
            With dgResult
                .SuspendLayout()

                ' The current cell's row and column are read before the scan so the same cell can
                ' be reassigned on every exit path.
                objRowIdx = .CurrentCell.RowNumber
                objColumnIdx = .CurrentCell.ColumnNumber

                ' The count comes from the CurrencyManager for the grid's DataSource and
                ' DataMember, so it is the number of rows in the bound list.
                intRowCount = .BindingContext(.DataSource, .DataMember).Count

                ' The two loops skip iRowIndex itself: with iRowIndex 3 and 6 rows, this loop
                ' checks rows 0 to 2 and the next checks rows 4 and 5. With iRowIndex 0 this loop
                ' runs zero times (0 To -1).
                For i As Integer = 0 To iRowIndex - 1
                    If .IsSelected(i) = True Then
                        ' Exit Try jumps past the final reassignment and ResumeLayout, so each
                        ' early exit repeats both steps before leaving.
                        .CurrentCell = New DataGridCell(CInt(objRowIdx), CInt(objColumnIdx))
                        .ResumeLayout()
                        bolRtn = True
                        Exit Try
                    End If
                Next

                For j As Integer = iRowIndex + 1 To intRowCount - 1
                    If .IsSelected(j) = True Then
                        .CurrentCell = New DataGridCell(CInt(objRowIdx), CInt(objColumnIdx))
                        .ResumeLayout()
                        bolRtn = True
                        Exit Try
                    End If
                Next

                ' Reached only when no other row was selected; the result stays False.
                .CurrentCell = New DataGridCell(CInt(objRowIdx), CInt(objColumnIdx))
                .ResumeLayout()
            End With
        Catch ex As Exception
            ' Visual Basic fills Err from the caught exception, so its number and description
            ' describe the failure that ended the scan.
            MessageBox.Show("(IsOtherSelectedResult)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
                                            "エラー")
        End Try

        Return bolRtn
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 他の結果スプレッドや他のトレイのセルに選択している場合、その選択を除外する
    ''' </summary>
    ''' <param name="iRowIndex"></param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Function IsOtherSelectedTray(ByVal iRowIndex As Integer) As Boolean
        ' Same scan as IsOtherSelectedResult, applied to dgWel; a change to one should be mirrored
        ' in the other.
        Dim bolRtn As Boolean = False
        Dim objColumnIdx As Object
        Dim intRowCount As Integer
        Dim objRowIdx As Object

        Try
            With dgWel
                .SuspendLayout()

                objRowIdx = .CurrentCell.RowNumber
                objColumnIdx = .CurrentCell.ColumnNumber

                intRowCount = .BindingContext(.DataSource, .DataMember).Count

                ' Rows before iRowIndex; the loop is empty when iRowIndex is 0.
                For i As Integer = 0 To iRowIndex - 1
                    If .IsSelected(i) = True Then
                        .CurrentCell = New DataGridCell(CInt(objRowIdx), CInt(objColumnIdx))
                        .ResumeLayout()
                        bolRtn = True
                        Exit Try
                    End If
                Next

                ' Rows after iRowIndex up to the last bound row; the loop is empty when iRowIndex
                ' is the last row or beyond it.
                For j As Integer = iRowIndex + 1 To intRowCount - 1
                    If .IsSelected(j) = True Then
                        .CurrentCell = New DataGridCell(CInt(objRowIdx), CInt(objColumnIdx))
                        .ResumeLayout()
                        bolRtn = True
                        Exit Try
                    End If
                Next

                ' No other row was selected, so the saved cell is reassigned and False is
                ' returned.
                .CurrentCell = New DataGridCell(CInt(objRowIdx), CInt(objColumnIdx))
                .ResumeLayout()
            End With
        Catch ex As Exception
            MessageBox.Show("(IsOtherSelectedTray)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
                                            "エラー")
        End Try

        Return bolRtn
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 他の結果スプレッドの選択を解除する
    ''' </summary>
    ''' <param name="iRowIndex"></param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub UnselectedResult(ByVal iRowIndex As Integer)
        ' Unlike the IsOtherSelected functions, this sub never stops early; it walks every row
        ' except iRowIndex.
        Dim objColumnIdx As Object
        Dim intRowCount As Integer
        Dim objRowIdx As Object

        Try
            With dgResult
                .SuspendLayout()

                objRowIdx = .CurrentCell.RowNumber
                objColumnIdx = .CurrentCell.ColumnNumber

                intRowCount = .BindingContext(.DataSource, .DataMember).Count

                ' Row iRowIndex is left untouched, so its own selection state survives. With
                ' iRowIndex 2 and 5 rows, rows 0, 1, 3 and 4 are unselected.
                For i As Integer = 0 To iRowIndex - 1
                    .UnSelect(i)
                Next

                For j As Integer = iRowIndex + 1 To intRowCount - 1
                    .UnSelect(j)
                Next

                ' The cell saved at entry is reassigned after all the UnSelect calls.
                .CurrentCell = New DataGridCell(CInt(objRowIdx), CInt(objColumnIdx))
                .ResumeLayout()
            End With
        Catch ex As Exception
            MessageBox.Show("(UnselectedResult)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
                                            "エラー")
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 他のトレイのセルの選択を解除する
    ''' </summary>
    ''' <param name="iRowIndex"></param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub UnselectedTray(ByVal iRowIndex As Integer)
        ' Same steps as UnselectedResult, applied to dgWel.
        Dim objColumnIdx As Object
        Dim intRowCount As Integer
        Dim objRowIdx As Object

        Try
            With dgWel
                .SuspendLayout()

                objRowIdx = .CurrentCell.RowNumber
                objColumnIdx = .CurrentCell.ColumnNumber

                intRowCount = .BindingContext(.DataSource, .DataMember).Count

                ' Unselects rows 0 to iRowIndex - 1; nothing when iRowIndex is 0.
                For i As Integer = 0 To iRowIndex - 1
                    .UnSelect(i)
                Next

                ' Unselects rows after iRowIndex to the end of the bound list.
                For j As Integer = iRowIndex + 1 To intRowCount - 1
                    .UnSelect(j)
                Next

                .CurrentCell = New DataGridCell(CInt(objRowIdx), CInt(objColumnIdx))
                .ResumeLayout()
            End With
        Catch ex As Exception
            MessageBox.Show("(UnselectedTray)エラー番号：" & Err.Number & vbCrLf & Err.Description, _
                                            "エラー")
        End Try
    End Sub

#End Region

#Region "リッチテキストボックス上でマウスの右ボタンをクリックした際のコンテキストメニューのを表示条件の制御処理"

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 簡易表示処理ダイアログのコンテキストメニュー表示前処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub ContextMenu_KaniHyouji_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenu_KaniHyouji.Opening
        ' Each item is enabled, not hidden, from the box's state at opening. Cut and Delete need a
        ' writable box and a non-empty selection. Copy needs only a selection. Paste needs
        ' text-format data the box can accept. Select All is disabled once the whole text is
        ' selected or the text is empty: with TextLength 10 and SelectionLength 10, 10 < 10 is
        ' False.
        With ContextMenu_KaniHyouji
            '元に戻すメニューを表示するか？
            .Items.Item("conMenuKaniHyouji_Undo").Enabled = rtxtKaniHyouji.CanUndo
            '切り取りメニューを表示するか？
            .Items.Item("conMenuKaniHyouji_Cut").Enabled = (Not rtxtKaniHyouji.ReadOnly) And (0 < rtxtKaniHyouji.SelectionLength)
            'コピーメニューを表示するか？
            .Items.Item("conMenuKaniHyouji_Copy").Enabled = 0 < rtxtKaniHyouji.SelectionLength
            '貼り付けメニューを表示するか？
            .Items.Item("conMenuKaniHyouji_Paste").Enabled = rtxtKaniHyouji.CanPaste(DataFormats.GetFormat(DataFormats.Text))
            '削除メニューを表示するか？
            .Items.Item("conMenuKaniHyouji_Delete").Enabled = (Not rtxtKaniHyouji.ReadOnly) And (0 < rtxtKaniHyouji.SelectionLength)
            'すべて選択メニューを表示するか？
            .Items.Item("conMenuKaniHyouji_SelectAll").Enabled = rtxtKaniHyouji.SelectionLength < rtxtKaniHyouji.TextLength
        End With
        'リッチテキストボックスにフォーカスを当てる
        rtxtKaniHyouji.Focus()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 元に戻すメニュー押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub conMenuKaniHyouji_Undo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles conMenuKaniHyouji_Undo.Click
        ' Enabled only when CanUndo was True as the menu opened.
        rtxtKaniHyouji.Undo()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 切り取りメニュー押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub conMenuKaniHyouji_Cut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles conMenuKaniHyouji_Cut.Click
        ' Cut moves the selection to the clipboard; the Opening handler keeps it disabled for a
        ' read-only box.
        rtxtKaniHyouji.Cut()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' コピーメニュー押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub conMenuKaniHyouji_Copy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles conMenuKaniHyouji_Copy.Click
        ' Copies the selected text to the clipboard and leaves the box unchanged, so it stays
        ' available in read-only mode.
        rtxtKaniHyouji.Copy()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 貼り付けメニュー押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub conMenuKaniHyouji_Paste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles conMenuKaniHyouji_Paste.Click
        ' Inserts clipboard content at the caret, replacing any selection.
        rtxtKaniHyouji.Paste()
    End Sub


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 削除メニュー押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub conMenuKaniHyouji_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles conMenuKaniHyouji_Delete.Click
        ' Assigning an empty string to SelectedText removes the selection without touching the
        ' clipboard, which is what separates Delete from Cut.
        rtxtKaniHyouji.SelectedText = String.Empty
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' すべて選択メニュー押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub conMenuKaniHyouji_SelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles conMenuKaniHyouji_SelectAll.Click
        ' Selects the whole text, after which the Opening handler disables this item until the
        ' selection shrinks.
        rtxtKaniHyouji.SelectAll()
    End Sub

#End Region

End Class
