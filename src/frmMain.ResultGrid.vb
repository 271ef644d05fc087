' Handles the result grid of the main form. It opens the text, PDF, sound and info targets of a
' result row, drives that grid's mouse and context-menu behaviour, and copies rows from it into
' the test-tray grid dgWel. MouseDown stores the pressed row and column in pv_sMouseDownRow and
' pv_sMouseDownCol, and MouseUp, MouseMove, DoubleClick and the dgWel drop handler all read those
' fields, so MouseDown must run first in each gesture. A left press on a data column arms
' pv_bAllowDragDrop, and the next move starts a drag that carries the row number. Drop,
' double-click and the bulk button all end in SetTestTrayFromResult. The file helpers build their
' paths from the code in column 22 and a data directory picked by year.
Imports System
Imports System.Data
Imports System.IO
Imports xam12p_s.mdlCommon
Imports System.Security.Cryptography
Imports System.Text
Imports DataGridExLib


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "コンテキストメニュー"

#Region "結果"


    ''' <summary>
    ''' Opens the .TXT file of the selected row with its default program. In check mode it only
    ''' tests whether the file exists. It returns False only when check mode finds no file. A
    ''' missing file in normal mode, a failed launch and any caught exception all still return True.
    ''' </summary>
    Private Function DispTxtFile(ByRef DataGrid As clsDataGridEx, Optional ByVal bExistCheck As Boolean = False) As Boolean
        Dim ret As Boolean = True
        Try
            Dim nowrow As Integer
            Dim strDir, strFileName, strTxt, strPath, strFilePath, strTxtDirByFlg As String
            Dim rowcount As Integer

            strDir = "\TXT\"
            strTxt = ".TXT"


            ' Column 22 holds the file code. Its first four characters name the subfolder, so a
            ' code shorter than 4 characters throws in Substring and lands in the outer handler.
            nowrow = GetSelectedLine_dbResult(DataGrid)

            strFileName = GetStringFromDataGrid(DataGrid, nowrow, 22)
            strPath = GetStringFromDataGrid(DataGrid, nowrow, 22).Substring(0, 4)
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' sDataDir is indexed by year minus 2000, so a year of 2012 reads slot 12. With code
            ' ABCD0001 the path becomes that directory + \TXT\ABCD\ABCD0001.TXT.
            strFilePath = strctMySubject.sDataDir(GetYearByFileName(strFileName) - 2000)
            strFilePath = strFilePath & strDir & strPath & "\" & strFileName & strTxt

            If Not File.Exists(strFilePath) Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                ' The cursor is reset before this early return because the return skips the reset
                ' at the end of the function.
                If bExistCheck Then Return False
                'ファイル指定
                System.Windows.Forms.MessageBox.Show("指定されたファイルが存在しません。" _
                        & vbCrLf & "ファイル名：" & strFilePath, _
                "エラー", System.Windows.Forms.MessageBoxButtons.OK, _
                System.Windows.Forms.MessageBoxIcon.Exclamation)

                ' Exit Try skips any further work in the block, and control continues at the
                ' cursor reset below.
                Exit Try
            Else
                ' In check mode the file exists, so nothing is opened and ret stays True.
                If bExistCheck Then
                Else
                    Try
                        ' Any launch exception is swallowed by the inner empty handler, so no
                        ' message is shown and the result stays True.
                        Call System.Diagnostics.Process.Start(strFilePath)
                        Exit Try
                    Catch ex As Exception
                    End Try
                End If
            End If
        Catch ex As Exception
            ' Err.Number and Err.Description are the Visual Basic view of the caught exception.
            ' They are shown instead of ex.
            System.Windows.Forms.MessageBox.Show("(DispTxtFile)エラー番号：" & Err.Number & vbCrLf & _
            Err.Description, "エラー")
        End Try
        ' Reached on every path except the early check-mode return, so the wait cursor set above
        ' never outlives the call.
        Me.Cursor = System.Windows.Forms.Cursors.Default

        Return ret

    End Function
    ''' <summary>
    ''' Opens the sKind file (PDF) of the current row: the year's data dir + \sKind\ + first 4
    ''' characters + \ + code + .sKind. In check mode it only reports whether the file exists.
    ''' </summary>
    Private Function DispFile(ByVal sKind As String, ByRef DataGrid As clsDataGridEx, Optional ByVal bExistCheck As Boolean = False) As Boolean
        ' ret is never set to False. A False result comes only from the early return when check
        ' mode finds no file.
        Dim ret As Boolean = True
        Try
            Dim nowrow As Integer
            Dim strFileName, strFilePath As String

            nowrow = GetSelectedLine_dbResult(DataGrid)
            strFileName = GetStringFromDataGrid(DataGrid, nowrow, 22)
            strFilePath = strctMySubject.sDataDir(GetYearByFileName(strFileName) - 2000)
            ' Both the folder and the extension come from sKind, so a kind of PDF gives
            ' dir\PDF\ABCD\ABCD0001.PDF for code ABCD0001.
            strFilePath = strFilePath & "\" & sKind & "\" & strFileName.Substring(0, 4) & "\" & strFileName & "." & sKind

            If Not File.Exists(strFilePath) Then
                If bExistCheck Then Return False
                System.Windows.Forms.MessageBox.Show("指定されたファイルが存在しません。" _
                        & vbCrLf & "ファイル名：" & strFilePath, _
                "エラー", System.Windows.Forms.MessageBoxButtons.OK, _
                System.Windows.Forms.MessageBoxIcon.Exclamation)
            ElseIf Not bExistCheck Then
                ' The wait cursor is shown only on the open path. The line after the handler
                ' restores it whether or not Process.Start throws.
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                Call System.Diagnostics.Process.Start(strFilePath)
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("(DispFile)エラー番号：" & Err.Number & vbCrLf & _
            Err.Description, "エラー")
        End Try
        Me.Cursor = System.Windows.Forms.Cursors.Default

        Return ret

    End Function

    ''' <summary>
    ''' Plays the sound file of the current row (the year's data dir + \voice\ + first 4
    ''' characters + \ + code + .WAV). In check mode it only reports whether the file exists.
    ''' </summary>
    Private Function OpenFileSound(ByRef DataGrid As clsDataGridEx, ByVal bPlay As Boolean) As Boolean
        Try
            Dim strFileName, strFilePath As String

            ' The selected row is read inline, and column 22 again supplies the file code.
            strFileName = GetStringFromDataGrid(DataGrid, GetSelectedLine_dbResult(DataGrid), 22)
            strFilePath = strctMySubject.sDataDir(GetYearByFileName(strFileName) - 2000)
            strFilePath = strFilePath & "\voice\" & strFileName.Substring(0, 4) & "\" & strFileName & ".WAV"

            If Not File.Exists(strFilePath) Then
                If bPlay Then
                    System.Windows.Forms.MessageBox.Show("指定されたファイルが存在しません。" _
                            & vbCrLf & "ファイル名：" & strFilePath, _
                    "エラー", System.Windows.Forms.MessageBoxButtons.OK, _
                    System.Windows.Forms.MessageBoxIcon.Exclamation)
                End If
                ' A missing file returns False in both modes. The message is shown only when bPlay
                ' asks for playback.
                Return False
            End If
            ' With bPlay False, True only confirms that the .WAV file exists.
            If bPlay Then
                Dim cSound As New clsSound
                cSound.PlaySoundFile(strFilePath)
            End If
            Return True
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("(OpenFileSound)エラー番号：" & Err.Number & vbCrLf & _
            Err.Description, "エラー")
        End Try
        ' Reached only after the handler has caught an exception, so any failure reads the same as
        ' a missing file.
        Return False
    End Function

    ''' <summary>
    ''' In check mode it reports whether the row's year is set up. Otherwise it opens a web page for
    ''' the row's code in the default handler, after the user registration check passes. It returns
    ''' True on every path except a False result from IsDataSetup.
    ''' </summary>
    Private Function DispFileInfo(ByRef DataGrid As clsDataGridEx, Optional ByVal bExistCheck As Boolean = False) As Boolean
        Dim ret As Boolean = True
        Try
            Dim nowrow As Integer
            Dim strFileName As String


            nowrow = GetSelectedLine_dbResult(DataGrid)
            strFileName = GetStringFromDataGrid(DataGrid, nowrow, 22)
            If bExistCheck Then
                ' Check mode returns before the registration test, so it never shows the
                ' registration prompt.
                ret = IsDataSetup(GetYearByFileName(strFileName))
                Return ret
            End If
            If Not IsUserRegistDone() Then
                System.Windows.Forms.MessageBox.Show("キー登録をすませてから実行してください。" _
                , "メッセージ", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                ' After the prompt, WriteRegistInfo is called with an empty string and the
                ' function returns True without opening anything.
                Call WriteRegistInfo("")
                Return ret
            End If
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                ' The query string carries the file code as fid and, as k, the encrypted text of
                ' the current local time (yyyyMMddHHmmss, 14 digits) followed by the serial key.
                ' The time makes k differ from call to call.
                strFileName = "https://www.info.example/user/xam2012/info.php?fid=" & strFileName & "&k=" & EncryptKey(Format$(Now, "yyyyMMddHHmmss") & strctMySubject.sSerialKey)
                Call System.Diagnostics.Process.Start(strFileName)
            Catch ex As Exception
                ' A failed launch is ignored silently, and the cursor is still reset below.
                Exit Try
            End Try
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("(DispFileInfo)エラー番号：" & Err.Number & vbCrLf & _
            Err.Description, "エラー")
        End Try
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Return ret
    End Function

    ''' <summary>
    ''' Encrypts sCode with DES and returns lower-case hex of the IV followed by the ciphertext. The
    ''' provider supplies a random IV, so equal input gives a different result each call, and a
    ''' reader needs the first 16 hex characters to decrypt.
    ''' </summary>
    Private Function EncryptKey(ByRef sCode As String) As String
        Dim EncryptedString As String
        Dim objDESP As New DESCryptoServiceProvider
        Dim Key As String = "YOUR_KEY"

        ' DES accepts only an 8-byte key, so the key string must be exactly 8 ASCII characters or
        ' this assignment throws.
        objDESP.Key = Encoding.ASCII.GetBytes(Key)
        Dim ByteString() As Byte = Encoding.ASCII.GetBytes(sCode)
        Dim objMS As New IO.MemoryStream
        ' Closing the CryptoStream flushes the final padded block into objMS. That is why ToArray
        ' is read only after Close.
        Dim csEncrypt As New CryptoStream(objMS, objDESP.CreateEncryptor, CryptoStreamMode.Write)
        csEncrypt.Write(ByteString, 0, ByteString.Length)
        csEncrypt.Close()
        Dim EncryptedBytes() As Byte = objMS.ToArray
        objMS.Close()
        Dim EncryptedIVandStr As String = ""
        Dim iCnt As Integer
        For iCnt = LBound(objDESP.IV) To UBound(objDESP.IV)
            ' Each byte becomes two hex digits. Hex(10) is "A", "00A" is trimmed to "0A", and the
            ' StrConv below turns it into "0a". The 8-byte IV therefore always gives 16
            ' characters.
            EncryptedIVandStr &= Microsoft.VisualBasic.Right("00" & Hex(objDESP.IV(iCnt)), 2)
        Next
        ' The default padding rounds the ciphertext up to a multiple of 8 bytes. A 24-byte input,
        ' such as 14 date digits plus a 10-character serial, gets a full extra block: 32 bytes, or
        ' 64 hex characters, after the IV.
        For iCnt = LBound(EncryptedBytes) To UBound(EncryptedBytes)
            EncryptedIVandStr &= Microsoft.VisualBasic.Right("00" & Hex(EncryptedBytes(iCnt)), 2)
        Next
        EncryptedString = StrConv(EncryptedIVandStr, vbLowerCase)
        Return EncryptedString
    End Function

    ''' <summary>
    ''' Records the hit row and column for the later handlers. On a right press it shapes the result
    ''' context menu; on a left press over a data column it arms a drag. A hit row of -1 means the
    ''' press missed the rows, and a column of -1 means the row header.
    ''' </summary>
    Private Sub dgResult_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgResult.MouseDown
        Dim bSetup As Boolean
        Dim sel_R As Integer
        Dim nendo As Integer
        Dim ht As DataGrid.HitTestInfo
        Dim bMulti As Boolean

        Try

            ' An empty grid exits before the hit test, so the stored row and column keep their
            ' values from the previous press.
            If Me.GetRecordsCount(dgResult) < 1 Then
                Exit Try
            End If
            ht = CType(sender, DataGrid).HitTest(e.X, e.Y)
            pv_sMouseDownRow = ht.Row
            pv_sMouseDownCol = ht.Column
            sel_R = dgResult.CurrentCell.RowNumber
            If CInt(pv_sMouseDownRow) <> -1 Then
                ' Column 4 holds the year of the row. It decides below whether that year's data is
                ' set up.
                nendo = CInt(dgResult(CInt(pv_sMouseDownRow), 4))
            Else
                nendo = 0
            End If
            Select Case e.Button
                Case MouseButtons.Right
                    bMulti = False
                    If CInt(pv_sMouseDownRow) = -1 Then
                        bSetup = False
                    Else
                        ' The row-header case chooses between bulk mode (Shift or Ctrl held, or
                        ' several rows already selected) and a single row. For a single row,
                        ' UnselectedResult is called with the pressed row.
                        If CInt(pv_sMouseDownCol) = -1 Then
                            'ヘッダーをクリックした場合
                            If My.Computer.Keyboard.ShiftKeyDown OrElse My.Computer.Keyboard.CtrlKeyDown Then
                                '一括で押された場合の処理
                                bMulti = True
                            ElseIf IsMultiSelectedResult() Then
                                '一括選択の場合で押された場合の処理
                                bMulti = True
                            Else
                                UnselectedResult(CInt(pv_sMouseDownRow))
                            End If
                        End If

                        ' Every item of the single-row menu is enabled only when the row's year is
                        ' set up.
                        If IsDataSetup(nendo) = False Then
                            bSetup = False
                        Else
                            bSetup = True
                        End If
                        dgResult.CurrentRowIndex = CInt(pv_sMouseDownRow)
                    End If
                    ' Bulk mode shows only the two all-check items. Single-row mode shows the rest
                    ' and hides those two.
                    If bMulti Then
                        conMenuResult_TrayIn.Visible = False
                        conMenuResult_CheckOn.Visible = False
                        conMenuResult_CheckOff.Visible = False

                        conMenuResult_PDF.Visible = False
                        conMenuResult_Text.Visible = False

                        conMenuResult_WpTan.Visible = False
                        conMenuResult_WpAll.Visible = False
                        conMenuResult_AllCheckOn.Visible = True
                        conMenuResult_AllCheckOff.Visible = True
                    Else
                        conMenuResult_TrayIn.Visible = True
                        conMenuResult_CheckOn.Visible = True
                        conMenuResult_CheckOff.Visible = True
                        conMenuResult_PDF.Visible = True
                        conMenuResult_Text.Visible = True
                        conMenuResult_WpTan.Visible = True
                        conMenuResult_WpAll.Visible = True
                        conMenuResult_AllCheckOn.Visible = False
                        conMenuResult_AllCheckOff.Visible = False

                        conMenuResult_TrayIn.Enabled = bSetup
                        conMenuResult_CheckOn.Enabled = bSetup
                        conMenuResult_CheckOff.Enabled = bSetup
                        conMenuResult_PDF.Enabled = bSetup
                        conMenuResult_Text.Enabled = bSetup
                        conMenuResult_WpTan.Enabled = bSetup
                        conMenuResult_WpAll.Enabled = bSetup

                        ' The text item is also disabled for year 2000, or when column 2 differs
                        ' from pv_sHensyu_Exist, which marks an edited question.
                        If nendo = 2000 Then '２０００年度なら
                            conMenuResult_Text.Enabled = False
                        Else
                            If CInt(pv_sMouseDownRow) <> -1 Then
                                If GetStringFromDataGrid(dgResult, pv_sMouseDownRow, 2) <> pv_sHensyu_Exist Then
                                    '編集なし
                                    conMenuResult_Text.Enabled = False
                                End If
                            End If
                        End If

                        ' Both word-processor items likewise need column 2 to equal
                        ' pv_sHensyu_Exist. A right press below the rows keeps every item visible
                        ' but disabled, because bSetup is False there.
                        If CInt(pv_sMouseDownRow) <> -1 Then
                            If GetStringFromDataGrid(dgResult, pv_sMouseDownRow, 2) <> pv_sHensyu_Exist Then
                                conMenuResult_WpTan.Enabled = False
                                conMenuResult_WpAll.Enabled = False
                            End If
                        End If
                    End If
                Case MouseButtons.Left
                    If CInt(pv_sMouseDownRow) = -1 Then
                        Exit Try
                    End If
                    ' Column 0 is excluded so a click on the check column toggles it in MouseUp
                    ' rather than starting a drag.
                    If CInt(pv_sMouseDownCol) > 0 Then
                        pv_bAllowDragDrop = True
                        If sel_R <> CInt(pv_sMouseDownRow) Then
                            dgResult.UnSelect(sel_R)
                            dgResult.CurrentRowIndex = CInt(pv_sMouseDownRow)
                        End If
                    End If
            End Select
            ' Skipped when a left press misses the rows, because Exit Try jumps past it.
            Call grdResultActive()

        Catch ex As Exception
            MessageBox.Show("frmMain:dgResult_" & "MouseDown：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub



    ''' <summary>
    ''' Completes a click on the check column. It toggles column 0 only when release and press hit
    ''' the same row, and rows of a year that is not set up are forced back to unchecked.
    ''' </summary>
    Private Sub dgResult_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgResult.MouseUp
        Dim X As Integer
        Dim Y As Integer
        Dim ht As DataGrid.HitTestInfo
        Dim nendo As Integer

        Try
            If Me.GetRecordsCount(dgResult) < 1 Then
                Exit Try
            End If
            ht = CType(sender, DataGrid).HitTest(e.X, e.Y)
            Y = ht.Row
            X = ht.Column
            If Y < 0 Then
                ' Exit Sub here, and Exit Try for a different row, both leave pv_bAllowDragDrop
                ' unchanged.
                Exit Sub
            End If
            If Y <> pv_sMouseDownRow Then
                Exit Try
            End If
            nendo = CInt(dgResult(Y, 4))
            If 0 = X Then
                If (IsDataSetup(nendo) = True) Then
                    dgResult(Y, 0) = Not dgResult(Y, 0)
                Else
                    dgResult(Y, 0) = False
                End If
            End If
            ' Disarms the drag so a later mouse move without a new press starts nothing.
            pv_bAllowDragDrop = False
        Catch ex As Exception
            MessageBox.Show("frmMain:" & "dgResult_MouseUp：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub dgResult_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgResult.MouseMove
        Try
            If Me.GetRecordsCount(dgResult) < 1 Then
                Exit Try
            End If
            ' Only the first move after an armed press starts a drag. DoDragDrop does not return
            ' until the drop or cancel, and the flag is then cleared, so each press yields at most
            ' one drag.
            If pv_bAllowDragDrop = True And CInt(pv_sMouseDownRow) >= 0 Then
                ' Lets the dgWel drop handler tell this source apart from the history grid.
                pv_sWhichDragFrom = "Result"
                dgResult.DoDragDrop(pv_sMouseDownRow, DragDropEffects.Copy)
            End If
            pv_bAllowDragDrop = False
        Catch ex As Exception
            MessageBox.Show("frmMain:" & "dgResult_MouseMove：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dgWel_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgWel.DragEnter
        Try
            ' Accepts only data offered as text, which is the form the row number dragged from the
            ' result grid is read back in.
            If e.Data.GetDataPresent(DataFormats.Text) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            MessageBox.Show("frmMain:" & "dgWel_DragEnter：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dgWel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgWel.KeyDown
        Try
            ' Only the Delete key is marked as handled. Every other key passes through unchanged.
            If e.KeyCode = Keys.Delete Then
                e.Handled = True
            End If
        Catch ex As Exception
            MessageBox.Show("frmMain:" & "dgWel_KeyDown：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub dgWel_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgWel.DragDrop
        Dim R As Integer
        Dim nendo As Integer

        Try
            ' pv_sWhichDragFrom tells which grid started the drag. The payload row and
            ' pv_sMouseDownRow are the same row set in dgResult_MouseDown.
            If pv_sWhichDragFrom = "Result" Then
                ' The dropped text is parsed back into the row number. The checks below read
                ' pv_sMouseDownRow, which holds the same row.
                R = CInt(e.Data.GetData(DataFormats.Text))
                If (CDbl(pv_sMouseDownRow) >= 0) Then
                    nendo = CInt(dgResult(CInt(pv_sMouseDownRow), 4))
                    ' Rejects rows whose year is not set up, then rows that are not edited, then
                    ' rows whose word-processor file DispWpFile reports as missing, each with its
                    ' own message.
                    If Not IsDataSetup(nendo) Then
                        MsgBox("セットアップされていない年度のデータはトレイに入れることはできません。", MsgBoxStyle.Exclamation, "エラー")
                        Exit Try
                    End If
                End If
                If GetStringFromDataGrid(dgResult, pv_sMouseDownRow, 2) <> pv_sHensyu_Exist Then
                    '編集なしの時
                    MessageBox.Show("編集なしの問題はテストトレイに入れられません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If
                If DispWpFile(False, dgResult, True, False) = False Then
                    'ワープロファイルが参照先にない時
                    MessageBox.Show("ワープロファイルが参照先にないためテストトレイに入れられません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If
                ' A False result, which includes a failed duplicate check, is reported as already
                ' added.
                If SetTestTrayFromResult(R) = False Then
                    MessageBox.Show("すでに追加されています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ElseIf pv_sWhichDragFrom = "History" Then
                SetTestTrayFromHistory(False)
            Else
                MsgBox("ドラッグ＆ドロップのコピー先が不正です。", MsgBoxStyle.Exclamation, "エラー")
            End If
            ' Reached only when no check above exits, so a rejected drop leaves pv_sWhichDragFrom
            ' at "Result".
            pv_sWhichDragFrom = ""
        Catch ex As Exception
            MessageBox.Show("frmMain:dgWel_DragDrop：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#End Region


#End Region

#Region " dbResult DoubleClick"


    ''' <summary>
    ''' Copies a row to the test tray when its row header is double-clicked. It uses the current row
    ''' and applies the same edited and word-processor-file checks as the drop, without the year
    ''' check.
    ''' </summary>
    Private Sub dgResult_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgResult.DoubleClick
        Try
            If Me.GetRecordsCount(dgResult) < 1 Then
                Exit Try
            End If
            ' A double-click anywhere other than the row header (column -1) only pumps pending
            ' messages and stops.
            If CInt(pv_sMouseDownRow) = -1 Or CInt(pv_sMouseDownCol) > -1 Then
                System.Windows.Forms.Application.DoEvents()
                Exit Try
            End If
            If GetStringFromDataGrid(dgResult, dgResult.CurrentCell.RowNumber, 2) <> pv_sHensyu_Exist Then
                '編集なしの時
                MessageBox.Show("編集なしの問題はテストトレイに入れられません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Try
            End If
            If DispWpFile(False, dgResult, True, False) = False Then
                'ワープロファイルが参照先にないためテストトレイに入れられません。
                MessageBox.Show("ワープロファイルが参照先にないためテストトレイに入れられません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Try
            End If
            If SetTestTrayFromResult(dgResult.CurrentCell.RowNumber) = False Then
                MsgBox("すでに追加されています。", MsgBoxStyle.Exclamation, "メッセージ")
                Exit Try
            End If
        Catch ex As Exception
            MessageBox.Show("frmMain:dgResult_" & "DoubleClick：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

#End Region


    Private Sub btnPutTray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPutTray.Click
        PlaySound("Click4.wav")
        PutTray_All()
    End Sub

    ''' <summary>
    ''' Copies every checked row of the result grid into the test tray. It collects the reasons rows
    ''' were skipped and shows one combined message at the end.
    ''' </summary>
    Private Sub PutTray_All()
        Dim count As Integer
        Dim i As Integer
        Dim strParam(7) As String
        Dim ds As DataSet
        Dim dt As DataTable
        Dim bOK As Boolean
        Dim bHenkoNasi As Boolean
        Dim bWpNasi As Boolean

        Try
            DelFocus()

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ds = CType(dgResult.DataSource, DataSet)
            dt = ds.Tables(dgResult.DataMember)
            ' The loop bound is the row count of the bound table, while each cell is read through
            ' the grid by index.
            count = dt.Rows.Count

            bOK = True
            bHenkoNasi = False
            bWpNasi = False

            For i = 0 To count - 1
                'チェックをつけた項目だけ処理
                If dgResult(i, 0) = True Then
                    If dgResult(i, 2) = pv_sHensyu_Exist Then
                        ' DispWpFileWithLine is passed the loop index, so each row's
                        ' word-processor file is checked itself, not only the current row's.
                        If DispWpFileWithLine(False, dgResult, i, True) = True Then
                            ' The result is ignored, so rows already in the tray are skipped
                            ' without a message.
                            Call SetTestTrayFromResult(i)
                        Else
                            bWpNasi = True
                        End If
                    Else
                        bHenkoNasi = True '編集なしのとき
                    End If
                End If
            Next

            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' Only the skip reasons decide the message. Checked rows that were added, or skipped
            ' as duplicates, produce none.
            If (bHenkoNasi And bWpNasi = False) Then
                MessageBox.Show("編集なしの問題が含まれています。" & vbCrLf & "これをテストトレイに入れられませんでした。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (bHenkoNasi = False And bWpNasi) Then
                MessageBox.Show("ワープロファイルが参照先にない問題が含まれています。" & vbCrLf & "これをテストトレイに入れられませんでした。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (bHenkoNasi And bWpNasi) Then
                MessageBox.Show("ワープロファイルが参照先にない問題や編集なしの問題が含まれています。" & vbCrLf & "これをテストトレイに入れられませんでした。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            Exit Sub

        Catch ex As Exception
            ' The cursor is reset here as well because the normal reset above is bypassed when an
            ' exception is thrown.
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MessageBox.Show("(" & "PutTray_All" & ")エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try

        Exit Sub
    End Sub

    ''' <summary>
    ''' Appends one result row to the test-tray table and returns True, or returns False when
    ''' CheckDoubleBooking rejects the code in column 22 or when an exception is caught.
    ''' </summary>
    Private Function SetTestTrayFromResult(ByVal iRow As Integer) As Boolean
        Dim ret As Boolean

        '表示されている行番号から ds から取得して db にセットする場合
        Dim ds_Result As DataSet = CType(dgResult.DataSource, DataSet)
        Dim dt_Result As DataTable = ds_Result.Tables(dgResult.DataMember)

        Dim ds_Welcome As DataSet = CType(dgWel.DataSource, DataSet)
        Dim dt_Welcome As DataTable = ds_Welcome.Tables(dgWel.DataMember)

        Dim i As Integer
        Dim sWk() As String

        ret = False
        Try
            ' sWk is sized to the result mapping table. Index 0, the check column, is left empty
            ' because the new tray row is always added as checked, and the table must reach index
            ' 26 or the assignments below throw.
            ReDim sWk(UBound(pb_sMappingNameTbl1))
            For i = LBound(sWk) + 1 To UBound(sWk)
                sWk(i) = GetStringFromDataGrid(dgResult, iRow, i)
            Next
            ' Column 26 takes pv_sNowJK, or a single space when that value is blank.
            If Trim(pv_sNowJK) = "" Then
                sWk(26) = " "
            Else
                sWk(26) = pv_sNowJK
            End If

            If CheckDoubleBooking(sWk(22)) Then
                ' The values go in column order, except that positions 10 and 25 are read through
                ' the index constants pv_ciColumnDaimonID and pv_ciColumnFileID.
                dt_Welcome.Rows.Add(New Object() {True, sWk(1), sWk(2), sWk(3), sWk(4), sWk(5), sWk(6), sWk(7), sWk(8), sWk(9), sWk(pv_ciColumnDaimonID), sWk(11), sWk(12), sWk(13), sWk(14), sWk(15), sWk(16), sWk(17), sWk(18), sWk(19), sWk(20), sWk(21), sWk(22), sWk(23), sWk(24), sWk(pv_ciColumnFileID), sWk(26)})
                ' Rebinding to the t_Wel table makes the tray grid show the new row.
                dgWel.SetDataBinding(ds_Welcome, "t_Wel")

                ret = True
            Else
                Exit Try
            End If
        Catch ex As Exception
            MessageBox.Show("frmMain:SetTestTrayFromResult：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return ret
    End Function


    ''' <summary>
    ''' Checks every row through AllRowCheckControl after the click sound.
    ''' </summary>
    Private Sub btnAllChecked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllChecked.Click
        PlaySound("Click4.wav")
        AllRowCheckControl(True)
    End Sub

    ''' <summary>
    ''' Clears every row check through AllRowCheckControl after the click sound.
    ''' </summary>
    Private Sub btnAllUnChecked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllUnChecked.Click
        PlaySound("Click4.wav")
        AllRowCheckControl(False)
    End Sub


End Class
