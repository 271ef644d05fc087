' Builds a question document in a word processor through late-bound COM automation, using the Word
' branch when strctMySubject.sInitWpApp is "word" in any letter case and the JXW.Application
' branch otherwise. The year picks the data folder in strctMySubject.sDataDir, and the first four
' characters of the question number pick the subfolder. A wildcard search then finds every variant
' file. Each found file, or the common file that GetDaimonToCommon maps it to, is opened, and its
' text from a named bookmark onward is pasted into a new document made from a blank template.
' Every piece passes through the system clipboard.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the existence check can return True. When bExistCheck is False the document is built
    ''' and shown, but the result stays False. sDaimonNo needs at least six characters, and iYear -
    ''' 2000 must be a valid index into sDataDir, so 2012 reads sDataDir(12).
    ''' </summary>
    Private Function DispWpFile_C(ByVal sDaimonNo As String, ByVal iYear As Integer, ByVal sInfo As String, ByVal bExistCheck As Boolean) As Boolean
        Dim i As Integer
        Dim iCnt As Integer
        Dim l_sDaimonNo As String
        Dim sWork() As String
        Dim sFileName As String
        Dim sExt As String

        Dim sCommonNo As String
        Dim sReadFile As String
        Dim iTop As Integer
        Dim iBottom As Integer
        Dim o_App As Object
        Dim sWkDir As String

        DispWpFile_C = False

        ' This choice fixes three things used everywhere below: the subfolder inserted after the
        ' data directory, the file extension, and the blank template for the new document.
        If strctMySubject.sInitWpApp.ToLower = "word" Then
            sWkDir = "\Word\"
            sExt = ".DOC"
            sFileName = strctMySubject.sInitTempDir & sWkDir & "B5縦-無地.dot"    '新規用テンプレート
        Else
            sWkDir = "\Ichitaro\"
            sExt = ".JTD"
            sFileName = strctMySubject.sInitTempDir & sWkDir & "B5縦-無地.jtt"    '新規用テンプレート
        End If
        ' A missing template only stops the display path; the existence check does not use it, so
        ' it skips this test.
        If System.IO.File.Exists(sFileName) = False AndAlso bExistCheck = False Then
            MessageBox.Show("指定されたファイルが存在しません。" & vbCrLf & "File Name :" & sFileName, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If bExistCheck = True Then
            ' For example, sDaimonNo "ABCD123" with ".DOC" gives the year's data folder, then
            ' \Word\ABCD\ABCD123.DOC.
            sReadFile = strctMySubject.sDataDir(iYear - 2000) & sWkDir & sDaimonNo.Substring(0, 4) & "\" & sDaimonNo & sExt          '大問No
            Return System.IO.File.Exists(sReadFile)          '存在チェックだけでOKの時
        Else

            l_sDaimonNo = sDaimonNo.Substring(0, 6)    '大問No

            ' The ? wildcard stands for the seventh character after the six-character prefix, so
            ' "ABCD12" can find ABCD121.DOC and ABCD12B.DOC in the ABCD subfolder.
            sReadFile = strctMySubject.sDataDir(iYear - 2000) & sWkDir & sDaimonNo.Substring(0, 4) & "\" & l_sDaimonNo & "?" & sExt

            iCnt = 0
            ReDim sWork(iCnt)

            ' Dir with a pattern starts the listing, and each Dir() call returns the next name
            ' until it returns an empty string. That empty string stays as the last element, so
            ' sWork holds iCnt names plus one trailing "" and UBound(sWork) equals iCnt.
            sWork(iCnt) = Dir(sReadFile, vbNormal)
            While (sWork(iCnt) <> "")
                iCnt = iCnt + 1
                ReDim Preserve sWork(iCnt)
                sWork(iCnt) = Dir()
            End While

            ' With no match, only the trailing empty string exists, and the Else branch reports
            ' that no file exists.
            If iCnt > 0 Then
                ''ソート。
                For iBottom = UBound(sWork) - 1 To LBound(sWork) Step -1
                    ' This is a bubble sort over indexes 0 to iCnt - 1. The outer bound starts at
                    ' UBound - 1, so the trailing empty entry never moves. CompareMethod.Text
                    ' ignores letter case, so files are pasted in name order.
                    For iTop = LBound(sWork) + 1 To iBottom
                        If StrComp(sWork(iTop - 1), sWork(iTop), CompareMethod.Text) > 0 Then
                            ' sCommonNo is only a swap temporary here; it is reassigned for each
                            ' file below.
                            sCommonNo = sWork(iTop - 1)
                            sWork(iTop - 1) = sWork(iTop)
                            sWork(iTop) = sCommonNo
                        End If
                    Next
                Next

                If strctMySubject.sInitWpApp.ToLower = "word" Then
                    o_App = CreateObject("Word.Application")
                    Try
                        ' The document made from the template is the target of every later paste.
                        ' Opening a source file makes that file active until its window is closed.
                        o_App.Documents.Add(sFileName)             'テンプレートファイルを読み込み
                        ' Each opened window has its own view, so this switch is repeated after
                        ' every Open below.
                        If 15 <= o_App.Version Then 'word2013以降
                            o_App.ActiveWindow.View.ReadingLayout = False
                        End If

                        '問題データ作成
                        o_App.Selection.InsertAfter(sInfo)                 '対象問題データを示すためのタイトル
                        For i = 0 To iCnt - 1
                            ' The first seven characters of the file name (prefix plus wildcard
                            ' character) go to GetDaimonToCommon. A non-empty answer whose file
                            ' exists becomes the source; otherwise the matched file is read from
                            ' the sDaimonNo subfolder.
                            sCommonNo = GetDaimonToCommon(sWork(i).Substring(0, 7))
                            sReadFile = ""
                            If "" <> sCommonNo Then
                                sReadFile = strctMySubject.sDataDir(iYear - 2000) & sWkDir & sCommonNo.Substring(0, 4) & "\" & sCommonNo & sExt
                                If Dir(sReadFile, vbNormal) = "" Then
                                    sReadFile = ""
                                End If
                            End If
                            If "" = sReadFile Then
                                sReadFile = strctMySubject.sDataDir(iYear - 2000) & sWkDir & sDaimonNo.Substring(0, 4) & "\" & sWork(i)
                            End If
                            o_App.Documents.Open(sReadFile)


                            If 15 <= o_App.Version Then 'word2013以降
                                o_App.ActiveWindow.View.ReadingLayout = False
                            End If

                            ' Start is read at the bookmark named pv_csBookMark_2004(0) and again
                            ' after EndKey moves the cursor. SetRange joins those two positions
                            ' into the range that is copied.
                            o_App.Selection.Goto(-1, , , pv_csBookMark_2004(0))
                            iTop = o_App.Selection.Start
                            o_App.Selection.EndKey(6)
                            iBottom = o_App.Selection.Start
                            o_App.Selection.SetRange(iTop, iBottom)

                            o_App.Selection.Copy()
                            ' Closing the source makes the template document active again, so the
                            ' next Selection calls go to its end, add a line break and paste
                            ' there.
                            o_App.ActiveWindow.Close()          'Copyしたファイルを閉じる(Close)
                            o_App.Selection.EndKey(6)
                            o_App.Selection.Collapse(0)
                            o_App.Selection.InsertAfter(vbCrLf)
                            o_App.Selection.Paste()

                            ' Both year branches add one line break after the paste. From 2010 on,
                            ' the answer-side "a" file is handled next.
                            If 2010 > iYear Then
                                o_App.Selection.InsertAfter(vbCrLf)
                            End If

                            If 2010 <= iYear Then
                                o_App.Selection.InsertAfter(vbCrLf)
                                ' 2010以降でaファイル表示
                                sReadFile = ""
                                If "" <> sCommonNo Then
                                    sReadFile = strctMySubject.sDataDir(iYear - 2000) & sWkDir & sCommonNo.Substring(0, 4) & "\" & sCommonNo & "a" & sExt
                                    If Dir(sReadFile, vbNormal) = "" Then
                                        sReadFile = ""
                                    End If
                                End If
                                If "" = sReadFile Then
                                    ' Strings.Left drops the last four characters, the dot and
                                    ' extension, so ABCD121.DOC becomes ABCD121a.DOC. The
                                    ' common-number variant is tried first, as above.
                                    sReadFile = strctMySubject.sDataDir(iYear - 2000) & sWkDir & sDaimonNo.Substring(0, 4) & "\" & Strings.Left(sWork(i), sWork(i).Length - 4) & "a" & sExt
                                End If
                                If (Dir(sReadFile, vbNormal) = "") Then
                                    ''問題文が無いという。
                                    o_App.Selection.InsertAfter(IIf(False, pv_csBookMarkAnsJ(Val("&H" & Mid(sWork(i), 7, 1)) - 1), pv_csBookMarkAnsA(Val("&H" & Mid(sWork(i), 7, 1)) - 1)) & "　" & vbCrLf)
                                    ' InsertAfter extends the selection over the inserted heading,
                                    ' so these font settings style the heading. Collapse then
                                    ' moves past it before the next text is added.
                                    o_App.Selection.Font.Name = "ＭＳ ゴシック"
                                    o_App.Selection.Font.Bold = True
                                    o_App.Selection.Font.Size = 14
                                    o_App.Selection.Collapse(0)
                                    o_App.Selection.InsertAfter("　　収録なし" & vbCrLf & vbCrLf)

                                    ' The same pattern styles the text just inserted after the
                                    ' heading. Font.Reset then clears direct formatting at the
                                    ' collapsed insertion point.
                                    o_App.Selection.Font.Name = "ＭＳ 明朝"
                                    o_App.Selection.Font.Bold = False
                                    o_App.Selection.Font.Size = 10.5
                                    o_App.Selection.Collapse(0)

                                    o_App.Selection.Font.Reset()
                                Else
                                    ''問題文がある場合。

                                    '問題データ作成
                                    o_App.Documents.Open(sReadFile)

                                    If 15 <= o_App.Version Then 'word2013以降
                                        o_App.ActiveWindow.View.ReadingLayout = False
                                    End If

                                    ' The answer file is copied the same way, starting at the
                                    ' bookmark named pv_csBookMark_2004(1).
                                    o_App.Selection.Goto(-1, , , pv_csBookMark_2004(1))

                                    iTop = o_App.Selection.Start
                                    o_App.Selection.EndKey(6)
                                    iBottom = o_App.Selection.Start
                                    o_App.Selection.SetRange(iTop, iBottom)

                                    o_App.Selection.Copy()
                                    o_App.ActiveWindow.Close()          'Copyしたファイルを閉じる(Close)

                                    o_App.Selection.EndKey(6)
                                    o_App.Selection.Collapse(0)
                                    o_App.Selection.InsertAfter(vbCrLf)
                                    o_App.Selection.Paste()

                                    o_App.Selection.InsertAfter(vbCrLf)
                                End If

                            End If

                            ' The selection goes back to the top of the target after each file, so
                            ' the finished document opens at its beginning. The next paste still
                            ' lands at the end because EndKey moves there first.
                            o_App.Selection.Goto(3)
                            o_App.Selection.HomeKey(6)
                        Next i

                    Catch
                        ' On any automation error the application instance is quit and the
                        ' exception is passed on, so the Clipboard.Clear at the end is not
                        ' reached.
                        o_App.Quit(0)
                        Throw
                    End Try

                    o_App.Visible = True
                    o_App.Activate()
                    ' Only the reference is dropped; the application stays open and visible.
                    o_App = Nothing

                    '*****************************************************
                Else
                    '*****************************************************
                    '・一太郎の起動
                    '*****************************************************
                    o_App = CreateObject("JXW.Application")
                    ' The application stays hidden while the document is assembled. It is shown at
                    ' the end, or when an error is rethrown.
                    o_App.Visible = False
                    Try
                        o_App.Documents.Open(sFileName)             '新規用テンプレートファイルを読み込み

                        '問題データ作成
                        o_App.TaroLibrary.Insert(sInfo, 0)                 '対象問題データを示すためのタイトル
                        o_App.TaroLibrary.Delete()

                        For i = 0 To iCnt - 1
                            sCommonNo = GetDaimonToCommon(sWork(i).Substring(0, 7))
                            sReadFile = ""
                            If "" <> sCommonNo Then
                                sReadFile = strctMySubject.sDataDir(iYear - 2000) & sWkDir & sCommonNo.Substring(0, 4) & "\" & sCommonNo & sExt
                                If Dir(sReadFile, vbNormal) = "" Then
                                    sReadFile = ""
                                End If
                            End If
                            If "" = sReadFile Then
                                sReadFile = strctMySubject.sDataDir(iYear - 2000) & sWkDir & sDaimonNo.Substring(0, 4) & "\" & sWork(i)
                            End If
                            o_App.Documents.Open(sReadFile, , , , , , , 3)

                            o_App.TaroLibrary.JumpBookmark(pv_csBookMark_2004(0))    ''ブックマークに移動

                            ''切り取り（選択範囲を設定する）
                            '(2)開始
                            o_App.TaroLibrary.RangeMode = 2
                            ' The range runs from the bookmark to the start of the line above the
                            ' document end, so the source's final line is left out of what Clip
                            ' takes.
                            o_App.TaroLibrary.RangeStart()  ''範囲選択開始

                            '(3)終了
                            o_App.TaroLibrary.JumpEnd()
                            o_App.TaroLibrary.CursorUp()
                            o_App.TaroLibrary.StartOfLine(1)  ''行頭

                            o_App.TaroLibrary.RangeEnd()
                            '(4)切りとり
                            o_App.TaroLibrary.Clip()
                            '(5)閉じる
                            o_App.TaroLibrary.Quit()         '編集中のテキストを閉じる

                            ' After the source closes, the template document is current again, and
                            ' JumpEnd puts the paste after everything added so far.
                            o_App.TaroLibrary.JumpEnd()
                            o_App.TaroLibrary.Paste()

                            If 2010 > iYear Then
                                'コピー貼り付けでは改行されない
                                o_App.TaroLibrary.InsertReturn()
                            End If

                            ' Unlike the Word branch, no extra line break is added for 2010 and
                            ' later; the answer part follows the paste directly.
                            If 2010 <= iYear Then
                                ' 2010以降でaファイル表示
                                sReadFile = ""
                                If "" <> sCommonNo Then
                                    sReadFile = strctMySubject.sDataDir(iYear - 2000) & sWkDir & sCommonNo.Substring(0, 4) & "\" & sCommonNo & "a" & sExt
                                    If Dir(sReadFile, vbNormal) = "" Then
                                        sReadFile = ""
                                    End If
                                End If
                                If "" = sReadFile Then
                                    sReadFile = strctMySubject.sDataDir(iYear - 2000) & sWkDir & sDaimonNo.Substring(0, 4) & "\" & Strings.Left(sWork(i), sWork(i).Length - 4) & "a" & sExt
                                End If

                                If (Dir(sReadFile) = "") Then
                                    ''問題文が無いという。
                                    o_App.TaroLibrary.InputFont("ＭＳ ゴシック")
                                    o_App.TaroLibrary.InputSizePoint(14)
                                    o_App.TaroLibrary.InputBold()
                                    ' This is the same heading as in the Word branch, taken from
                                    ' pv_csBookMarkAnsA by the hexadecimal seventh character. Here
                                    ' the font is set before each Insert, and the body text goes
                                    ' back to the smaller plain style.
                                    o_App.TaroLibrary.Insert(IIf(False, pv_csBookMarkAnsJ(Val("&H" & Mid(sWork(i), 7, 1)) - 1), pv_csBookMarkAnsA(Val("&H" & Mid(sWork(i), 7, 1)) - 1)) & "　" & vbCrLf)
                                    o_App.TaroLibrary.InputFont("ＭＳ 明朝")
                                    o_App.TaroLibrary.InputSizePoint(10.5)
                                    o_App.TaroLibrary.InputBold(0)
                                    o_App.TaroLibrary.Insert("　　収録なし" & vbCrLf & vbCrLf)
                                Else
                                    ''問題文がある場合。

                                    '問題データ作成
                                    '(1)ファイルオープン(Open)
                                    o_App.Documents.Open(sReadFile, , , , , , , 3) ''ファイル属性を"3"で常に開く（ない場合は自動作成のために）
                                    ' The answer file is cut from the bookmark named
                                    ' pv_csBookMark_2004(1), leaving out the last line in the same
                                    ' way as above.
                                    o_App.TaroLibrary.JumpBookmark(pv_csBookMark_2004(1))        ''問題ブックマークに移動

                                    '(2)開始
                                    o_App.TaroLibrary.RangeMode = 2
                                    o_App.TaroLibrary.RangeStart()  ''範囲選択開始

                                    '(3)終了
                                    o_App.TaroLibrary.JumpEnd()
                                    o_App.TaroLibrary.CursorUp()
                                    o_App.TaroLibrary.StartOfLine(1)  ''行頭

                                    o_App.TaroLibrary.RangeEnd()

                                    '(4)切りとり
                                    o_App.TaroLibrary.Clip()
                                    '(5)閉じる
                                    o_App.TaroLibrary.Quit()         '編集中のテキストを閉じる

                                    '新規文書へコピー
                                    o_App.TaroLibrary.JumpEnd()
                                    o_App.TaroLibrary.Paste()          ''ペースト（選択範囲を入れ換える)

                                End If
                            End If
                        Next i

                        ' The cursor is left at the start of the finished document before it is
                        ' shown.
                        o_App.TaroLibrary.JumpStart()                ''文書の先頭（Ctrl + Home）
                    Catch
                        o_App.Visible = True
                        ' Unlike the Word branch, the application is not quit on error; it is
                        ' shown with whatever was assembled.
                        Throw
                    End Try

                    o_App.Visible = True
                    o_App = Nothing
                End If

            Else
                ' This runs when the wildcard search found nothing; the function still returns
                ' False.
                MessageBox.Show("指定されたファイルが存在しません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End If
        End If
        ' Runs after the document is built or after no file was found. The early returns and
        ' rethrown errors skip it.
        Clipboard.Clear()
    End Function
End Class
