' Builds a new document for one question in Word or Ichitaro. A blank B5 template is opened and
' the sInfo text is inserted into it. The question section and the answer section for iDaimonID
' are then cut from the split source file by bookmark and pasted after that text. The function
' returns True on success and False when the file number lookup fails, a file is missing, a
' bookmark is absent or any exception occurs. With bExistCheck set it only tests that the source
' file exists and opens nothing, and both editor paths move text through the clipboard, which is
' cleared at the end.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' iDaimonID is the 1-based question position whose bookmarks bound the copied text. The last
    ''' character of sDaimonNo picks the answer to jump to, and iYear picks the data folder.
    ''' </summary>
    Private Function DispWpFile_B(ByVal sDaimonNo As String, ByVal iYear As Integer, ByVal iDaimonID As Integer, ByVal sInfo As String, ByVal bExistCheck As Boolean, ByVal bJumpAns As Boolean) As Boolean
        Dim iStartHenIdx As Integer
        Dim iEndHenIdx As Integer
        Dim oWpApp As Object
        Dim sFile As String
        Dim sFileExt As String
        Dim sFileNo As String = ""
        Dim sFolder As String
        Dim sDaimonFName As String
        Dim sFrmFile As String

        DispWpFile_B = False

        Try
            ' GetFileNo returns an error message, empty on success. The code then needs sFileNo to
            ' hold at least four characters, because its first four name the subfolder and a
            ' shorter value makes Substring throw into the outer Catch.
            sFile = GetFileNo(sDaimonNo, sFileNo, iDaimonID)
            If sFile <> "" Then
                MessageBox.Show(sFile, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function
            End If

            ' The editor setting fixes both the subfolder and the extension for the template and
            ' the source file.
            If strctMySubject.sInitWpApp.ToLower = "word" Then
                sFolder = "\Word\"
                sFileExt = ".DOC"
                sDaimonFName = strctMySubject.sInitTempDir & sFolder & "B5縦-無地.dot"
            Else
                sFolder = "\Ichitaro\"
                sFileExt = ".JTD"
                sDaimonFName = strctMySubject.sInitTempDir & sFolder & "B5縦-無地.jtt"
            End If
            ' A missing template stops only a full display; in check mode it is ignored because
            ' nothing is opened.
            If Dir(sDaimonFName) = "" Then
                If bExistCheck = False Then
                    MessageBox.Show("指定されたファイルが存在しません。" & vbCrLf & "ファイル名：" & sDaimonFName, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Function
                End If
            End If

            '文書(分割後)のフォルダ
            sFrmFile = strctMySubject.sDataDir(iYear - 2000) & sFolder & sFileNo.Substring(0, 4) & "\" & sFileNo & sFileExt
            ' sDataDir is indexed by years since 2000, so iYear 2011 reads element 11. In check
            ' mode a missing source file returns False without a message, which makes the call a
            ' silent existence test.
            If System.IO.File.Exists(sFrmFile) = False Then
                If bExistCheck = False Then
                    MessageBox.Show("指定されたファイルが存在しません。" & vbCrLf & "ファイル名：" & sFrmFile, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Function
                Else
                    Exit Function
                End If
            End If

            'ファイル開く
            If bExistCheck = False Then
                If strctMySubject.sInitWpApp.ToLower = "word" Then
                    ' The document created from the template is the paste target, and each copy
                    ' closes the source window so that the target is active again.
                    oWpApp = CreateObject("Word.Application")

                    With oWpApp
                        .Documents.Add(sDaimonFName)

                        ' From version 15 on, reading layout is switched off for the new document
                        ' and again for each opened source.
                        If .Version >= 15 Then
                            .ActiveWindow.View.ReadingLayout = False
                        End If

                        .Selection.InsertAfter(sInfo)

                        .Documents.Open(sFrmFile)

                        If .Version >= 15 Then
                            .ActiveWindow.View.ReadingLayout = False
                        End If

                        ' Goto with -1 jumps to a named bookmark, and the bookmark arrays are
                        ' zero-based, so question 2 runs from element 1 to element 2. If the start
                        ' bookmark is absent, the source is closed and Word is left visible with
                        ' the partly filled document.
                        Try
                            '問題を探す
                            .Selection.Goto(-1, , , pv_csBookMarkDocA(iDaimonID - 1))
                        Catch ex As Exception
                            '問題が見つからないか、Wordの書式の都合で検索できなかった場合
                            .ActiveWindow.Close()
                            .Visible = True
                            oWpApp = Nothing
                            MessageBox.Show("ブックマークが見つかりません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Function
                        End Try
                        iStartHenIdx = .Selection.[Start]

                        '次の問題を探す
                        Try
                            ' For the last question the next element is missing or out of range,
                            ' and either way the Catch runs. The end then becomes one line above
                            ' the first answer bookmark: line (3), previous (3), count 1.
                            .Selection.Goto(-1, , , pv_csBookMarkDocA(iDaimonID))
                        Catch ex As Exception
                            '次の問題が見つからない場合
                            '解答を探す
                            .Selection.Goto(-1, , , pv_csBookMarkAnsA(0))
                            .Selection.Goto(3, 3, 1)
                        End Try

                        iEndHenIdx = .Selection.Start

                        ' Selecting from start to end makes Copy take exactly the question text.
                        .Selection.SetRange(iStartHenIdx, iEndHenIdx)

                        .Selection.Copy()
                        ' Closing must follow Copy. EndKey(6) and Collapse(0) then put the
                        ' insertion point at the end of the new document before the paste.
                        .ActiveWindow.Close()

                        .Selection.EndKey(6)
                        .Selection.Collapse(0)
                        .Selection.InsertAfter(vbCrLf)
                        .Selection.Paste()

                        .Selection.Goto(3)

                        ' The source was closed above, so it is reopened to cut the answer section
                        ' the same way.
                        .Documents.Open(sFrmFile)

                        If .Version >= 15 Then
                            .ActiveWindow.View.ReadingLayout = False
                        End If

                        '解答を探す
                        .Selection.Goto(-1, , , pv_csBookMarkAnsA(iDaimonID - 1))
                        ' The answer start bookmark is not guarded. If it is missing, the outer
                        ' Catch reports the error, returns False and leaves Word running.
                        iStartHenIdx = .Selection.[Start]

                        '次の解答を探す
                        '110327
                        Try
                            ' The end of the answer is the next answer bookmark, otherwise a
                            ' bookmark named 【解答】, otherwise the end of the document.
                            .Selection.Goto(-1, , , pv_csBookMarkAnsA(iDaimonID))
                        Catch ex As Exception
                            '次の解答が見つからない場合
                            Try
                                .Selection.Goto(-1, , , "【解答】")
                            Catch
                                .Selection.EndKey(6)
                            End Try
                        End Try

                        iEndHenIdx = .Selection.Start

                        .Selection.SetRange(iStartHenIdx, iEndHenIdx)

                        .Selection.Copy()
                        .ActiveWindow.Close()

                        .Selection.EndKey(6)
                        .Selection.Collapse(0)
                        .Selection.InsertAfter(vbCrLf)
                        .Selection.Paste()

                        .Visible = True

                        If bJumpAns = True Then
                            Dim sNo As String = ""
                            Try
                                ' The last character of sDaimonNo is converted to a number, so a
                                ' value ending in 3 selects pv_csBookMarkAnsA(2). A non-digit or a
                                ' missing bookmark sends the cursor to the document start instead.
                                sNo = pv_csBookMarkAnsA(Microsoft.VisualBasic.Right(sDaimonNo, 1) - 1)
                                oWpApp.Selection.GoTo(-1, , , sNo)
                                .Selection.HomeKey()
                            Catch ex As Exception
                                .Selection.HomeKey(6)
                            End Try
                        Else
                            .Selection.HomeKey(6)
                        End If

                    End With

                    ' Word keeps running after the reference is dropped because it was made
                    ' visible.
                    oWpApp.Activate()
                    oWpApp = Nothing
                Else
                    ' The Ichitaro path repeats the same steps with the application hidden until
                    ' the end.
                    oWpApp = CreateObject("JXW.Application")

                    With oWpApp
                        .Visible = False

                        .Documents.Open(sDaimonFName)
                        .TaroLibrary.Insert(sInfo, 0)
                        .TaroLibrary.Delete()

                        .Documents.Open(sFrmFile, , , , , , , 3)
                        Try
                            '問題を探す
                            .TaroLibrary.JumpBookmark(pv_csBookMarkDocA(iDaimonID - 1))
                        Catch ex As Exception
                            '問題が見つからない場合
                            .TaroLibrary.Quit()
                            .Visible = True
                            oWpApp = Nothing
                            MessageBox.Show("ブックマークが見つかりません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Function
                        End Try

                        ' RangeMode 2 with RangeStart anchors a range at the question bookmark,
                        ' and RangeEnd closes it after the cursor moves.
                        .TaroLibrary.RangeMode = 2
                        .TaroLibrary.RangeStart()

                        '次の問題を探す
                        Try
                            .TaroLibrary.JumpBookmark(pv_csBookMarkDocA(iDaimonID))
                        Catch ex As Exception
                            '次の問題が見つからない場合
                            '解答を探す
                            .TaroLibrary.JumpBookmark(pv_csBookMarkAnsA(0))
                        End Try

                        ' CursorUp and StartOfLine(1) pull the range end back to the start of the
                        ' line above the bookmark reached, so that line is not copied. This
                        ' applies to the fallback answer bookmark too.
                        .TaroLibrary.CursorUp()
                        .TaroLibrary.StartOfLine(1)

                        .TaroLibrary.RangeEnd()

                        .TaroLibrary.Clip()
                        ' Clip copies the range before Quit closes the source, then JumpEnd and
                        ' Paste append the text to the new document.
                        .TaroLibrary.Quit()
                        .TaroLibrary.JumpEnd()
                        .TaroLibrary.Paste()

                        .Documents.Open(sFrmFile, , , , , , , 3)

                        '解答を探す
                        .TaroLibrary.JumpBookmark(pv_csBookMarkAnsA(iDaimonID - 1))

                        .TaroLibrary.RangeMode = 2
                        .TaroLibrary.RangeStart()

                        '次の解答を探す
                        Try
                            ' As in the Word path, the end is the next answer bookmark, then 【解答】,
                            ' then the document end.
                            .TaroLibrary.JumpBookmark(pv_csBookMarkAnsA(iDaimonID))
                        Catch ex As Exception
                            '次の解答が見つからない場合
                            Try
                                .TaroLibrary.JumpBookmark("【解答】")
                            Catch
                                .TaroLibrary.JumpEnd()
                            End Try
                        End Try

                        .TaroLibrary.CursorUp()
                        .TaroLibrary.StartOfLine(1)

                        .TaroLibrary.RangeEnd()

                        .TaroLibrary.Clip()
                        .TaroLibrary.Quit()
                        .TaroLibrary.JumpEnd()

                        .TaroLibrary.NextLine()
                        .TaroLibrary.CancelAllRange()
                        .TaroLibrary.Paste()

                        If bJumpAns = True Then
                            Dim sNo As String = ""
                            Try
                                sNo = pv_csBookMarkAnsA(Microsoft.VisualBasic.Right(sDaimonNo, 1) - 1)
                                oWpApp.TaroLibrary.ErrorBreakMode(, , 0)
                                ' Here the answer is found by searching for the bookmark name as
                                ' text, and any failure falls back to the document start.
                                oWpApp.TaroLibrary.JumpSearchString(sNo, 3, 0)
                            Catch ex As Exception
                                .TaroLibrary.JumpStart()
                            End Try
                        Else
                            .TaroLibrary.JumpStart()
                        End If

                        .Visible = True

                    End With
                End If
            End If

            ' This line is reached after both display paths and after a passed check, so a check
            ' also clears the clipboard.
            Clipboard.Clear()
            DispWpFile_B = True
        Catch ex As Exception
            ' Err still holds the caught exception's number and description here.
            MessageBox.Show("(DispWpFile_B)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
            If strctMySubject.sInitWpApp.ToLower = "word" Then oWpApp = Nothing
        End Try
    End Function

End Class
