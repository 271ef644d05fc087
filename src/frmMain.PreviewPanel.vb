' Drives the preview pane for the row selected in either of two grids: dgResult, which is styled
' for a table named t_MainIndex, and dgWel, which is bound to an empty in-memory table t_Wel.
' ShowCurrentPreview asks each Disp* helper whether a file kind exists for the row and turns the
' outcome into button images and enabled states. The LostFocus handlers write edited memo, note
' and quick-view text to MainIndex in two databases. pv_iActiveGrid (0 = dgResult, 1 = dgWel)
' tells those handlers which grid to read, and pv_grdPrevDataBef with pv_iPrevRowBef caches the
' last previewed row. MenuEPreView.Checked serves as the open/closed flag for the preview panel.
Imports System.IO.Path
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports DataGridExLib
Imports RichTextBoxExLib
Imports SearchTreeLib

Imports Microsoft.VisualBasic.DateAndTime
Imports System.Collections.CollectionBase
Imports System.Data.OleDb 'ADO.NET使用時に必要となるnamespaceの追加
Imports System.Data.SqlClient
Imports System.Management
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " === プレビュー表示機能関連 === "

    ''' <summary>
    ''' Takes one of two paths. With multi-select on, it clears and disables everything. Otherwise
    ''' it re-enables editing, returns early if the grid and row match the cached pair, and resolves
    ''' the row's IDs. It then runs each Disp* probe in preview mode and applies two overrides:
    ''' column 4 of the row, and whether IsDataSetup accepts that value.
    ''' </summary>
    Private Sub ShowCurrentPreview(ByRef grdData As DataGridExLib.clsDataGridEx, _
        Optional ByVal bMultiSelect As Boolean = False)
        Dim iRow As Integer
        Dim iFileID As Integer
        Dim iDaimonID As Integer
        Dim bSoundRet2 As Boolean
        Dim bPDFRet As Boolean
        Dim bTxtRet As Boolean
        Dim bWordRet As Boolean
        Dim bWordAllRet As Boolean
        Dim bWordAnsRet As Boolean
        Dim bFileInfoRet As Boolean
        Dim iTextFlg As Integer
        Try
            If bMultiSelect Then
                Call ClearPreview()

                rtxtKaniHyouji.ReadOnly = True
                Me.btnLockKaniHyouji.Enabled = False
                Me.btnSizeKaniHyouji.Enabled = False
                Me.txtBikou.Enabled = False
                Me.btnLockBikou.Enabled = False
                Me.txtMemo.Enabled = False
                Me.btnLockMemo.Enabled = False
                With Me.btnListenSound
                    .BackgroundImage = imgListenSound.Images(0)
                    .Enabled = False
                End With
                With Me.btnDispPDF
                    .BackgroundImage = imgShowPDF.Images(0)
                    .Enabled = False
                End With
                With Me.btnDispText
                    .BackgroundImage = imgShowText.Images(0)
                    .Enabled = False
                End With
                With Me.btnDispWpAppAll
                    .BackgroundImage = imgShowWpAppAll.Images(0)
                    .Enabled = False
                End With
                With Me.btnDispWpApp
                    .BackgroundImage = imgShowWpApp.Images(0)
                    .Enabled = False
                End With
                With Me.btnDispWpAppAns
                    .BackgroundImage = imgShowWpAppAns.Images(0)
                    .Enabled = False
                End With
                With Me.btnDispInfo
                    .BackgroundImage = imgShowInfo.Images(0)
                    .Enabled = False
                End With

                Me.MenuEEditPDF.Enabled = False
                Me.MenuEEditText.Enabled = False
                Me.MenuEEditDoc.Enabled = False

                ' Row numbers checked below start at 0, so caching -1 makes the next single-row
                ' call differ from the cache and refresh the preview.
                pv_iPrevRowBef = -1

                Exit Sub
            End If

            ' The lock state is read from the lock button's tooltip. When the tooltip equals
            ' TIPS_BTNLOCK the box stays read-only; any other tooltip text makes it editable.
            rtxtKaniHyouji.ReadOnly = (ToolTip1.GetToolTip(btnLockKaniHyouji) = TIPS_BTNLOCK)
            Me.btnLockKaniHyouji.Enabled = True
            Me.btnSizeKaniHyouji.Enabled = True
            Me.txtBikou.Enabled = True
            Me.btnLockBikou.Enabled = True
            Me.txtMemo.Enabled = True
            Me.btnLockMemo.Enabled = True
            Me.MenuEEditPDF.Enabled = True
            Me.MenuEEditText.Enabled = True
            Me.MenuEEditDoc.Enabled = True

            ' The edit controls above have already been re-enabled at this point, so a call that
            ' returns at the same-row check still restores them.
            iRow = grdData.CurrentCell.RowNumber
            If pv_grdPrevDataBef Is Nothing Then
                '何もしない
            Else
                ' The grid is compared by reference and the row by number. Only the same grid
                ' object at the same row counts as already shown.
                If (grdData Is pv_grdPrevDataBef) And (iRow = pv_iPrevRowBef) Then Exit Sub
            End If

            ' The cache is updated before the IDs are validated. A row without IDs therefore
            ' becomes the cached row too, and a repeat call on it returns at the check above.
            pv_grdPrevDataBef = grdData
            pv_iPrevRowBef = iRow

            ' A negative row number goes to the Else branch, which clears the preview and disables
            ' every file button and edit menu.
            If 0 <= iRow Then
                ' GetFileID presets both ByRef values to -1 and keeps -1 for any cell it cannot
                ' read. Both values being negative means the row carries no usable IDs.
                Call GetFileID(grdData, iRow, iDaimonID, iFileID)
                If (iDaimonID < 0) And (iFileID < 0) Then
                    Call ClearPreview()
                    Exit Sub
                End If

                '音源
                btnListenSound.Visible = False
                MenuEOpenSound.Enabled = False
                If btnListenSound.Visible Then
                    bSoundRet2 = OpenFileSound(grdData, False)
                End If

                '問題（PDF）
                bPDFRet = DispFile("PDF", grdData, True)

                'テキスト
                bTxtRet = DispTxtFile(grdData, True)

                '問題（Word形式）
                bWordRet = DispWpFile(True, grdData, True, False)

                '問題（Word形式・問題欄のみ）
                bWordAllRet = DispWpFile(False, grdData, True, False)

                '問題（Word形式・解答欄のみ）
                bWordAnsRet = (DispWpFile(False, grdData, True, True) And (pv_sKaitou_Exist = GetStringFromDataGrid(grdData, iRow, 3)))

                'ファイル情報表示
                bFileInfoRet = DispFileInfo(grdData, True)

                'プレビュー実行
                Call DispPreView(iDaimonID, iFileID)

                ' Each With block follows one pattern: a True probe gives image 1 and enabled,
                ' False gives image 0 and disabled. The overrides further down can only force
                ' buttons to the disabled state, never enable them.
                With btnDispPDF
                    If bPDFRet Then
                        .BackgroundImage = imgShowPDF.Images(1)
                        .Enabled = True
                    Else
                        .BackgroundImage = imgShowPDF.Images(0)
                        .Enabled = False
                    End If
                End With
                With btnDispText
                    If bTxtRet Then
                        .BackgroundImage = imgShowText.Images(1)
                        .Enabled = True
                    Else
                        .BackgroundImage = imgShowText.Images(0)
                        .Enabled = False
                    End If
                End With
                With btnDispWpAppAll
                    If bWordRet Then
                        .BackgroundImage = imgShowWpAppAll.Images(1)
                        .Enabled = True
                    Else
                        .BackgroundImage = imgShowWpAppAll.Images(0)
                        .Enabled = False
                    End If
                End With
                With btnDispWpApp
                    If bWordAllRet Then
                        .BackgroundImage = imgShowWpApp.Images(1)
                        .Enabled = True
                    Else
                        .BackgroundImage = imgShowWpApp.Images(0)
                        .Enabled = False
                    End If
                End With
                With btnDispWpAppAns
                    If bWordAnsRet Then
                        .BackgroundImage = imgShowWpAppAns.Images(1)
                        .Enabled = True
                    Else
                        .BackgroundImage = imgShowWpAppAns.Images(0)
                        .Enabled = False
                    End If
                End With
                With btnDispInfo
                    If bFileInfoRet Then
                        .BackgroundImage = imgShowInfo.Images(1)
                        .Enabled = True
                    Else
                        .BackgroundImage = imgShowInfo.Images(0)
                        .Enabled = False
                    End If
                End With

                ' Column 4 is converted to Integer by assignment, and non-numeric content raises
                ' an exception that lands in the handler below. The value 2000 disables only the
                ' text button and the text edit menu; the other buttons keep their probe results.
                iTextFlg = grdData.Item(iRow, 4)    '他 テキストをセット番号ID
                If iTextFlg = 2000 Then
                    With btnDispText
                        .BackgroundImage = imgShowText.Images(0)
                        .Enabled = False
                    End With
                    Me.MenuEEditText.Enabled = False
                End If

                'テストセットされていない場合はすべて閉じる
                If Not IsDataSetup(iTextFlg) Then
                    With btnDispPDF
                        .BackgroundImage = imgShowPDF.Images(0)
                        .Enabled = False
                    End With
                    With btnDispText
                        .BackgroundImage = imgShowText.Images(0)
                        .Enabled = False
                    End With
                    With btnDispWpAppAll
                        .BackgroundImage = imgShowWpAppAll.Images(0)
                        .Enabled = False
                    End With
                    With btnDispWpApp
                        .BackgroundImage = imgShowWpApp.Images(0)
                        .Enabled = False
                    End With
                    With btnDispWpAppAns
                        .BackgroundImage = imgShowWpAppAns.Images(0)
                        .Enabled = False
                    End With
                    With btnDispInfo
                        .BackgroundImage = imgShowInfo.Images(0)
                        .Enabled = False
                    End With

                    Me.MenuEEditPDF.Enabled = False
                    Me.MenuEEditText.Enabled = False
                    Me.MenuEEditDoc.Enabled = False
                End If
            Else
                ' This branch mirrors the all-disabled state of the multi-select path but keeps
                ' the edit boxes enabled, since those were turned on before the row check.
                Call ClearPreview()
                With btnDispPDF
                    .BackgroundImage = imgShowPDF.Images(0)
                    .Enabled = False
                End With
                With btnDispText
                    .BackgroundImage = imgShowText.Images(0)
                    .Enabled = False
                End With
                With btnDispWpAppAll
                    .BackgroundImage = imgShowWpAppAll.Images(0)
                    .Enabled = False
                End With
                With btnDispWpApp
                    .BackgroundImage = imgShowWpApp.Images(0)
                    .Enabled = False
                End With
                With btnDispWpAppAns
                    .BackgroundImage = imgShowWpAppAns.Images(0)
                    .Enabled = False
                End With
                With btnDispInfo
                    .BackgroundImage = imgShowInfo.Images(0)
                    .Enabled = False
                End With

                Me.MenuEEditPDF.Enabled = False
                Me.MenuEEditText.Enabled = False
                Me.MenuEEditDoc.Enabled = False
            End If

            ' Clearing the undo buffer after the refresh means Undo in the quick-view box cannot
            ' bring back text that was there before this call.
            rtxtKaniHyouji.ClearUndo()
        Catch ex As Exception
            ' Err.Number and Err.Description are filled from the caught exception by the VB
            ' runtime.
            MessageBox.Show("(ShowCurrentPreview)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the memo box when it loses focus. The trimmed text goes into MainMemo of the MainIndex
    ''' row whose DaimonNo matches: first in the database from CreateDBConnStr, then in the one from
    ''' CreateMasterDBConnStr. The change is then copied into the bound tables of both grids, so the
    ''' other grid shows the new memo without a reload.
    ''' </summary>
    Private Sub txtMemo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMemo.LostFocus
        Dim cn As New OleDbConnection
        Dim oCommand As Data.OleDb.OleDbCommand
        Dim sDaimonID As String = ""

        Dim iRow As Integer

        Dim dtMainIndex As DataTable
        Dim dtMainDetail As DataTable
        Dim i As Integer

        ' A read-only memo box has nothing to save, so no database or grid work is done.
        If txtMemo.ReadOnly Then Exit Sub

        Try
            ' Any pv_iActiveGrid value other than 0 or 1 exits without saving.
            Select Case pv_iActiveGrid
                Case 0
                    iRow = dgResult.CurrentCell.RowNumber
                Case 1
                    iRow = dgWel.CurrentCell.RowNumber
                Case Else
                    Exit Sub
            End Select

            Dim sTargetStr As String
            Dim sSQL As String

            sTargetStr = Trim(txtMemo.Text)
            ' An empty result is stored as a single space. For example, "   " trims to "" and is
            ' written as " ".
            If sTargetStr = "" Then sTargetStr = " "

            sSQL = "UPDATE MainIndex SET MainMemo=? "

            Select Case pv_iActiveGrid
                Case 0
                    ' Column 22 of either grid supplies the DaimonNo used as the update key.
                    sDaimonID = GetStringFromDataGrid(dgResult, iRow, 22)
                Case 1
                    sDaimonID = GetStringFromDataGrid(dgWel, iRow, 22)
            End Select
            sSQL = sSQL _
                & "WHERE DaimonNo=?"

            cn.ConnectionString = CreateDBConnStr()
            cn.Open()
            oCommand = New Data.OleDb.OleDbCommand(sSQL, cn)
            ' OleDb placeholders are positional, so the AddWithValue calls must stay in the same
            ' order as the ? marks; the parameter names play no part in matching.
            oCommand.Parameters.AddWithValue("@MainMemo", sTargetStr)
            oCommand.Parameters.AddWithValue("@DaimonNo", sDaimonID)
            oCommand.ExecuteNonQuery()
            ' The connection is closed before its ConnectionString is replaced. An OleDbConnection
            ' does not allow that property to change while it is open.
            cn.Close()

            ' The two updates are separate statements with no shared transaction. If this second
            ' one throws, the first database keeps its change and the grids are not updated.
            cn.ConnectionString = CreateMasterDBConnStr()
            cn.Open()
            oCommand = New Data.OleDb.OleDbCommand(sSQL, cn)
            oCommand.Parameters.AddWithValue("@MainMemo", sTargetStr)
            oCommand.Parameters.AddWithValue("@DaimonNo", sDaimonID)
            oCommand.ExecuteNonQuery()
            cn.Close()

            'データグリッドに反映
            Me.SuspendLayout()
            ' Both grids' DataSources are cast to DataSet, and each table is looked up by the
            ' grid's DataMember.
            dtMainIndex = CType(dgResult.DataSource, DataSet).Tables(dgResult.DataMember)
            dtMainDetail = CType(dgWel.DataSource, DataSet).Tables(dgWel.DataMember)
            Select Case pv_iActiveGrid
                Case 0
                    ' The active grid's cell is set directly. Every tray-table row whose column 22
                    ' equals the key then receives the same text in column 21.
                    dgResult.Item(iRow, 21) = sTargetStr
                    For i = 0 To dtMainDetail.Rows.Count - 1
                        If dtMainDetail.Rows(i)(22) = sDaimonID Then
                            dtMainDetail.Rows(i)(21) = sTargetStr
                        End If
                    Next
                Case 1
                    ' The grid row number is used directly as the DataTable row index. In the
                    ' index table, the key is compared against column 21 and the memo is written
                    ' to column 20.
                    dtMainDetail.Rows(iRow)(21) = sTargetStr
                    For i = 0 To dtMainIndex.Rows.Count - 1
                        If dtMainIndex.Rows(i)(21) = sDaimonID Then
                            dtMainIndex.Rows(i)(20) = sTargetStr
                        End If
                    Next
            End Select
            Me.ResumeLayout()
        Catch ex As Exception
            MessageBox.Show("frmMain:txtMemo_LostFocus：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the quick-view box into ExamText with the same two-database pattern as the memo
    ''' handler. The grids are not touched here.
    ''' </summary>
    Private Sub rtxtKaniHyouji_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtxtKaniHyouji.LostFocus

        Dim iRow As Integer
        Dim sDaimonID As String = ""

        ' While the form is closing, the focus loss caused by teardown writes nothing.
        If pb_bClosingForm Then Exit Sub

        Dim cn As New OleDbConnection
        Dim oCommand As Data.OleDb.OleDbCommand
        ' ShowCurrentPreview sets ReadOnly from the lock tooltip and forces it on in multi-select
        ' mode; in both cases leaving the box saves nothing.
        If rtxtKaniHyouji.ReadOnly Then Exit Sub

        Try
            Select Case pv_iActiveGrid
                Case 0
                    iRow = dgResult.CurrentCell.RowNumber
                Case 1
                    iRow = dgWel.CurrentCell.RowNumber
                Case Else
                    Exit Sub
            End Select

            Dim sTargetStr As String
            Dim sSQL As String

            sTargetStr = Trim(rtxtKaniHyouji.Text)
            ' As with the memo, blank text is stored as a single space.
            If sTargetStr = "" Then sTargetStr = " "

            sSQL = "UPDATE MainIndex SET ExamText=? "

            Select Case pv_iActiveGrid
                Case 0
                    sDaimonID = GetStringFromDataGrid(dgResult, iRow, 22)
                    sSQL = sSQL _
                        & "WHERE DaimonNo=?"
                Case 1
                    sDaimonID = GetStringFromDataGrid(dgWel, iRow, 22)
                    sSQL = sSQL _
                        & "WHERE DaimonNo=?"
            End Select

            ' Same order as the memo save: the connection from CreateDBConnStr is updated first,
            ' then the master one, with a close before each ConnectionString change.
            cn.ConnectionString = CreateDBConnStr()
            cn.Open()
            oCommand = New Data.OleDb.OleDbCommand(sSQL, cn)
            oCommand.Parameters.AddWithValue("@ExamText", sTargetStr)
            oCommand.Parameters.AddWithValue("@DaimonNo", sDaimonID)
            oCommand.ExecuteNonQuery()
            cn.Close()

            cn.ConnectionString = CreateMasterDBConnStr()
            cn.Open()
            oCommand = New Data.OleDb.OleDbCommand(sSQL, cn)
            oCommand.Parameters.AddWithValue("@ExamText", sTargetStr)
            oCommand.Parameters.AddWithValue("@DaimonNo", sDaimonID)
            oCommand.ExecuteNonQuery()
            cn.Close()

        Catch ex As Exception
            MessageBox.Show("frmMain:rtxtKaniHyouji_LostFocus：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the note box into ExtraMemo of MainIndex in both databases, keyed by column 22 of the
    ''' active grid. No grid tables are updated.
    ''' </summary>
    Private Sub txtBikou_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBikou.LostFocus
        Dim iRow As Integer
        Dim cn As New OleDbConnection
        Dim oCommand As Data.OleDb.OleDbCommand
        Dim sTargetStr As String
        Dim sSQL As String
        Dim sDaimonID As String = ""

        If txtBikou.ReadOnly Then Exit Sub

        Try
            Select Case pv_iActiveGrid
                Case 0
                    iRow = dgResult.CurrentCell.RowNumber
                Case 1
                    iRow = dgWel.CurrentCell.RowNumber
                Case Else
                    Exit Sub
            End Select

            sTargetStr = Trim(txtBikou.Text)
            ' Blank input is stored as a single space, as in the other two save handlers.
            If sTargetStr = "" Then sTargetStr = " "

            sSQL = "UPDATE MainIndex SET ExtraMemo=? "

            Select Case pv_iActiveGrid
                Case 0
                    sDaimonID = GetStringFromDataGrid(dgResult, iRow, 22)
                Case 1
                    sDaimonID = GetStringFromDataGrid(dgWel, iRow, 22)
            End Select

            sSQL = sSQL _
                & "WHERE DaimonNo=?"

            cn.ConnectionString = CreateDBConnStr()
            cn.Open()
            oCommand = New Data.OleDb.OleDbCommand(sSQL, cn)
            ' The value comes before the key, matching the order of the ? placeholders.
            oCommand.Parameters.AddWithValue("@ExtraMemo", sTargetStr)
            oCommand.Parameters.AddWithValue("@DaimonNo", sDaimonID)
            oCommand.ExecuteNonQuery()
            cn.Close()

            cn.ConnectionString = CreateMasterDBConnStr()
            cn.Open()
            oCommand = New Data.OleDb.OleDbCommand(sSQL, cn)
            oCommand.Parameters.AddWithValue("@ExtraMemo", sTargetStr)
            oCommand.Parameters.AddWithValue("@DaimonNo", sDaimonID)
            oCommand.ExecuteNonQuery()
            cn.Close()

        Catch ex As Exception
            MessageBox.Show("frmMain:txtBikou_LostFocus：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Compares the preview setting case-insensitively with "normal". Any other value, including
    ''' "Normal " with a trailing space, hides the quick-view box and its title, disables the
    ''' free-word search controls, and lets the preview tab fill the area instead of docking at the
    ''' bottom.
    ''' </summary>
    Private Sub SetPreViewEnable()
        Try
            If strctMySubject.sZenbunKensakuPreView.ToLower = "normal" Then
                Me.lblTitleKanihyouji.Visible = True
                rtxtKaniHyouji.Visible = True
                Me.cboFreeWord.Enabled = True
                Me.btnGo.Enabled = True
                Me.gboxKensakuTaisyou.Enabled = True
                Me.gboxListJunjo.Enabled = True
                Me.TabCtrPreview.Dock = DockStyle.Bottom
            Else
                Me.lblTitleKanihyouji.Visible = False
                rtxtKaniHyouji.Visible = False
                Me.cboFreeWord.Enabled = False
                Me.btnGo.Enabled = False
                Me.gboxKensakuTaisyou.Enabled = False
                Me.gboxListJunjo.Enabled = False
                Me.TabCtrPreview.Dock = DockStyle.Fill
            End If
        Catch ex As Exception
            MessageBox.Show("(SetPreViewEnable)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub
    ''' <summary>
    ''' Both outputs are preset to -1 before reading the grid. A cell that fails the implicit
    ''' string-to-Integer conversion throws into the empty handler. If the first read succeeds and
    ''' the second fails, the first output keeps its value and the second stays -1.
    ''' </summary>
    Public Sub GetFileID(ByVal oDataGrid As DataGridExLib.clsDataGridEx, _
        ByVal iRow As Integer, ByRef iFileID As Integer, ByRef iDaimonID As Integer)
        iFileID = -1
        iDaimonID = -1
        Try
            iFileID = GetStringFromDataGrid(oDataGrid, iRow, pv_ciColumnFileID)
            iDaimonID = GetStringFromDataGrid(oDataGrid, iRow, pv_ciColumnDaimonID)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking the quick-view box runs the same action as the MenuEMaxMin menu item.
    ''' </summary>
    Private Sub rtxtKaniHyouji_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtxtKaniHyouji.DoubleClick
        MenuEMaxMin.PerformClick()
    End Sub

    Private Sub PanelPreviewControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelPreviewControl.Click
        ControlPreview()
    End Sub

    ''' <summary>
    ''' Image indices 0 and 1 are the open state, normal and hover; 2 and 3 are the closed state,
    ''' normal and hover. MenuEPreView.Checked chooses between the two pairs.
    ''' </summary>
    Private Sub PanelPreviewControl_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelPreviewControl.MouseEnter
        If MenuEPreView.Checked Then
            btnPreviewControl.ImageIndex = 1
        Else
            btnPreviewControl.ImageIndex = 3
        End If
    End Sub

    Private Sub PanelPreviewControl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelPreviewControl.MouseLeave
        If MenuEPreView.Checked Then
            btnPreviewControl.ImageIndex = 0
        Else
            btnPreviewControl.ImageIndex = 2
        End If
    End Sub

    ''' <summary>
    ''' Focus moves to txtDummy and pending messages are processed first. The edit boxes therefore
    ''' raise their LostFocus saves before the panel is hidden.
    ''' </summary>
    Private Sub btnPreviewControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviewControl.Click
        Me.ActiveControl = Me.txtDummy
        Application.DoEvents()
        ControlPreview()
    End Sub

    ''' <summary>
    ''' Despite the name, these two handlers serve btnPreviewControl and repeat the panel's hover
    ''' images for the button itself.
    ''' </summary>
    Private Sub btnPreviewClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviewControl.MouseEnter
        If MenuEPreView.Checked Then
            btnPreviewControl.ImageIndex = 1
        Else
            btnPreviewControl.ImageIndex = 3
        End If
    End Sub

    Private Sub btnPreviewClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviewControl.MouseLeave
        If MenuEPreView.Checked Then
            btnPreviewControl.ImageIndex = 0
        Else
            btnPreviewControl.ImageIndex = 2
        End If
    End Sub

    ''' <summary>
    ''' Toggles the right panel. Closing stores the current width in pv_iPreviewWidth and opening
    ''' restores it, so the width survives a close and reopen. MenuEMaxMin is enabled only while the
    ''' panel is open, and the search tree is redrawn in both directions.
    ''' </summary>
    Private Sub ControlPreview()
        ControlGridArea()

        If MenuEPreView.Checked Then
            '閉じる
            pv_iPreviewWidth = PanelRight.Width
            PanelRight.Visible = False
            btnPreviewControl.ImageIndex = 2
            ToolTip1.SetToolTip(btnPreviewControl, TIPS_PREVHIDE)
            ToolTip1.SetToolTip(PanelPreviewControl, TIPS_PREVHIDE)
            MenuEPreView.Checked = False
            MenuEMaxMin.Enabled = False
        Else
            '開く
            PanelRight.Width = pv_iPreviewWidth
            PanelRight.Visible = True
            btnPreviewControl.ImageIndex = 0
            ToolTip1.SetToolTip(btnPreviewControl, TIPS_PREVSHOW)
            ToolTip1.SetToolTip(PanelPreviewControl, TIPS_PREVSHOW)
            MenuEPreView.Checked = True
            MenuEMaxMin.Enabled = True

            ' Only the opening path resizes the preview contents, since a hidden panel has nothing
            ' to lay out.
            ResizePreviewArea()
        End If

        'SearchTree再描画
        ResizeSearchTree()
    End Sub
    Private Sub ControlGridArea()
        Try

        Catch ex As Exception
            MessageBox.Show("frmMain:ControlGridArea：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Builds the display style for dgResult. It creates one column style per entry of
    ''' pb_sMappingNameTbl1, all read-only, with the header text equal to the mapping name. The
    ''' style applies only when the bound table is named t_MainIndex. The method also sets
    ''' pv_iActiveGrid to 0.
    ''' </summary>
    Private Sub SetDataGrid1()
        '結果・表示用データグリッド（メイン）
        Dim giColumnWid As Integer() = {35, 35, 35, 35, 35, 50, 50, 80, 90, 80, 35, 100, 100, 100, 100, 100, _
                                                100, 100, 100, 50, 50, 100, 60, 0, 0, 0, 0}
        With dgResult
            .CaptionVisible = False
            .RowHeadersVisible = False  'ヘッダは非表示
            .RowHeaderWidth = 20
        End With
        'データグリッドのスタイルを作成する
        Dim myDataGridTableStyle As New DataGridTableStyle()
        'DataGridTableStyleのテーブル名を定義
        myDataGridTableStyle.MappingName = "t_MainIndex"
        myDataGridTableStyle.SelectionBackColor = Drawing.Color.RoyalBlue
        myDataGridTableStyle.SelectionForeColor = Drawing.Color.White
        myDataGridTableStyle.AllowSorting = True
        ' The array bound of UBound makes one slot per mapping name. giColumnWid has 27 entries
        ' (indices 0 to 26) and is indexed the same way, so a longer mapping table would go past
        ' its end.
        Dim myDataGridColumnStyle(UBound(pb_sMappingNameTbl1)) As DataGridColumnStyle
        Dim i As Integer
        For i = LBound(myDataGridColumnStyle) To UBound(myDataGridColumnStyle)
            If i = 0 Then
                myDataGridColumnStyle(i) = New DataGridBoolColumn()
            Else
                myDataGridColumnStyle(i) = New DataGridTextBoxColumn()
            End If
            'カラムスタイル（表示・非表示をセット）
            If i = 1 Or i = 2 Or i = 3 Or i = 4 Then
                myDataGridColumnStyle(i).Alignment = HorizontalAlignment.Center
            End If
            myDataGridColumnStyle(i).MappingName = pb_sMappingNameTbl1(i)
            myDataGridColumnStyle(i).HeaderText = pb_sMappingNameTbl1(i)
            If i = 0 Then
                ' Column 0 is a checkbox sized to its header text plus 2 pixels; giColumnWid(0) is
                ' never read. Entries 23 to 26 have width 0, so those columns stay bound but do
                ' not show.
                myDataGridColumnStyle(i).Width = TextRenderer.MeasureText(pb_sMappingNameTbl1(i), dgResult.Font).Width + 2
            Else
                myDataGridColumnStyle(i).Width = giColumnWid(i)
            End If
            myDataGridColumnStyle(i).NullText = " "
            myDataGridColumnStyle(i).ReadOnly = True
            myDataGridTableStyle.GridColumnStyles.Add(myDataGridColumnStyle(i))
        Next
        'データグリッドのスタイルを指定
        dgResult.TableStyles.Add(myDataGridTableStyle)

        dgResult.AllowDrop = False      'ドラッグ＆ドロップを設定しない
        dgResult.AllowSorting = True

        pv_iActiveGrid = 0
    End Sub
    ''' <summary>
    ''' Builds the tray grid dgWel with the same column layout, but with sorting off and the
    ''' checkbox column 0 left editable. It then binds an empty DataSet table, t_Wel: a Boolean
    ''' first column and string columns for the rest, all named from pb_sMappingNameTbl1. The table
    ''' name and column names match the style's MappingNames, which is what lets the style apply.
    ''' </summary>
    Private Sub SetDataGrid2()
        'テストトレイ用データグリッド
        Dim giColumnWid As Integer() = {35, 35, 35, 35, 35, 50, 50, 80, 90, 80, 35, 100, 100, 100, 100, 100, _
                                                100, 100, 100, 50, 50, 100, 60, 0, 0, 0, 0}
        Dim ds As New DataSet("データセット２")
        Dim dt As DataTable
        Dim i As Integer
        With dgWel
            .CaptionVisible = False
            .RowHeadersVisible = False
        End With
        Dim myDataGridTableStyle As New DataGridTableStyle()
        myDataGridTableStyle.MappingName = "t_Wel"
        myDataGridTableStyle.SelectionBackColor = Drawing.Color.RoyalBlue
        myDataGridTableStyle.SelectionForeColor = Drawing.Color.White
        myDataGridTableStyle.AllowSorting = False
        Dim myDataGridColumnStyle(UBound(pb_sMappingNameTbl1)) As DataGridColumnStyle
        For i = LBound(myDataGridColumnStyle) To UBound(myDataGridColumnStyle)
            If i = 0 Then
                myDataGridColumnStyle(i) = New DataGridBoolColumn()
                myDataGridColumnStyle(i).Width = TextRenderer.MeasureText(pb_sMappingNameTbl1(i), dgWel.Font).Width + 2
            Else
                myDataGridColumnStyle(i) = New DataGridTextBoxColumn()
                myDataGridColumnStyle(i).Width = giColumnWid(i)
                myDataGridColumnStyle(i).ReadOnly = True
            End If
            If i = 1 Or i = 2 Or i = 3 Or i = 4 Then
                myDataGridColumnStyle(i).Alignment = HorizontalAlignment.Center
            End If
            myDataGridColumnStyle(i).MappingName = pb_sMappingNameTbl1(i)
            myDataGridColumnStyle(i).HeaderText = pb_sMappingNameTbl1(i)
            myDataGridColumnStyle(i).NullText = " "
            myDataGridTableStyle.GridColumnStyles.Add(myDataGridColumnStyle(i))
        Next
        dgWel.TableStyles.Add(myDataGridTableStyle)

        '空のトレイ（btnClearAll と同じ構成）
        dt = ds.Tables.Add("t_Wel")
        For i = LBound(pb_sMappingNameTbl1) To UBound(pb_sMappingNameTbl1) Step 1
            If i = 0 Then
                dt.Columns.Add(pb_sMappingNameTbl1(i), Type.GetType("System.Boolean"))
            Else
                dt.Columns.Add(pb_sMappingNameTbl1(i), Type.GetType("System.String"))
            End If
        Next i
        ' Binding to the table name t_Wel, the same name as the style's MappingName, makes this
        ' table style the one in effect.
        dgWel.SetDataBinding(ds, "t_Wel")
    End Sub
End Class
