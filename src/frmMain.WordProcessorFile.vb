' Finds and opens the word-processor document for an exam row in a data grid, either Word or a
' second application picked by the subject's setting. DispWpFile passes the grid's selected row to
' DispWpFileWithLine. That function reads the row's cells, works out the year from column 22 and
' sends the request on by year and by whether all questions are wanted. DispWpFile_A builds the
' file path and checks that the file exists. Outside check mode it then opens the file by
' late-bound automation and can jump to the answer part.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

    Private m_bFlag As Boolean

    ''' <summary>
    ''' Opens the word-processor file of the grid's current row; see DispWpFileWithLine.
    ''' </summary>
    Private Function DispWpFile(ByVal bAll As Boolean, ByRef DataGrid As DataGridExLib.clsDataGridEx, ByVal bExistCheck As Boolean, ByVal bJumpAns As Boolean) As Boolean
        ' GetSelectedLine_dbResult gives the row index, so opening the current row is just the
        ' row-based call on that index.
        Return DispWpFileWithLine(bAll, DataGrid, GetSelectedLine_dbResult(DataGrid), bExistCheck, bJumpAns)
    End Function

    ''' <summary>
    ''' Opens the word-processor file of row iRow. From 2004 each question has its own file:
    ''' one question opens it (DispWpFile_A), all questions gather the exam's files (DispWpFile_C).
    ''' Before 2004 one file holds the whole exam: one question is cut from it (DispWpFile_B),
    ''' all questions open it (DispWpFile_A). In check mode only the files are looked for.
    ''' </summary>
    Private Function DispWpFileWithLine(ByVal bAll As Boolean, ByRef DataGrid As DataGridExLib.clsDataGridEx, ByVal iRow As Integer, ByVal bExistCheck As Boolean, Optional ByVal bJumpAns As Boolean = False) As Boolean
        Dim sDaimonNo As String
        Dim iYear As Integer
        Dim sInfo As String

        ' Starts as False, so any early exit or caught exception reports failure.
        DispWpFileWithLine = False
        Try
            sDaimonNo = GetStringFromDataGrid(DataGrid, iRow, 22)
            iYear = GetYearByFileName(sDaimonNo)
            ' Years before 2000, or years with no data directory set, give False. sDataDir is
            ' indexed by years since 2000, so 2005 reads element 5.
            If iYear < 2000 Then Exit Function
            If strctMySubject.sDataDir(iYear - 2000) = "" Then Exit Function
            '年度 大学 日程 学部学科
            sInfo = GetStringFromDataGrid(DataGrid, iRow, 4) & "年度　" & GetStringFromDataGrid(DataGrid, iRow, 7) & "　" & _
                    GetStringFromDataGrid(DataGrid, iRow, 9) & "　" & GetStringFromDataGrid(DataGrid, iRow, 8) & vbCrLf
            If 2004 <= iYear Then
                If bAll Then
                    DispWpFileWithLine = DispWpFile_C(sDaimonNo, iYear, sInfo, bExistCheck)
                Else
                    DispWpFileWithLine = DispWpFile_A(sDaimonNo, iYear, bExistCheck, bJumpAns)
                End If
            Else
                If bAll Then
                    DispWpFileWithLine = DispWpFile_A(sDaimonNo, iYear, bExistCheck, bJumpAns)
                Else
                    ' The question ID column goes through CInt. A non-numeric cell throws and
                    ' lands in the Catch below.
                    DispWpFileWithLine = DispWpFile_B(sDaimonNo, iYear, CInt(GetStringFromDataGrid(DataGrid, iRow, pv_ciColumnDaimonID)), sInfo, bExistCheck, bJumpAns)
                End If
            End If
        Catch ex As Exception
            ' In check mode errors stay silent and the caller only sees False.
            If Not bExistCheck Then
                MessageBox.Show("(DispWpFile)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
            End If
        End Try
    End Function

    '==================================================================================================
    '　機能      ：ワープロファイルを表示する
    '==================================================================================================
    Private Function DispWpFile_A(ByVal sDaimonNo As String, ByVal iYear As Integer, ByVal bExistCheck As Boolean, Optional ByVal bJumpAns As Boolean = False) As Boolean

        Dim iFileNo As Integer
        Dim objWP As Object
        Dim errMsg As String
        Dim strWpFile As String = ""
        Dim strWpDir As String
        Dim strWpExtension As String
        Dim strBookMarkAns As String

        DispWpFile_A = False

        ' A non-empty message from GetFileNo ends the call with a warning, and this happens even
        ' in check mode.
        errMsg = mdlCommon.GetFileNo(sDaimonNo, strWpFile, iFileNo)

		If errMsg <> "" Then
			MessageBox.Show(errMsg, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			Exit Function
		End If

        ' The setting is compared without regard to case. Any value other than "word" picks the
        ' other application's folder and extension.
        If strctMySubject.sInitWpApp.ToLower() = "word" Then
            strWpDir = "\Word\"
            strWpExtension = ".DOC"
        Else
            strWpDir = "\Ichitaro\"
            strWpExtension = ".JTD"
        End If


        ' The path is data dir + application folder + first four characters of the name as a
        ' subfolder + name + extension. Answers from 2010 on sit in a separate file with an "a"
        ' suffix. For example, with name N, year 2012, Word and bJumpAns, it builds
        ' dir\Word\(first four of N)\Na.DOC. A name shorter than four characters throws here.
        strWpFile = strctMySubject.sDataDir(iYear - 2000) & strWpDir & strWpFile.Substring(0, 4) & "\" & strWpFile & IIf(2010 <= iYear And bJumpAns = True, "a", "") & strWpExtension

        ' A missing file returns False, with a message only outside check mode.
        If System.IO.File.Exists(strWpFile) = False Then
            If bExistCheck = False Then
                MessageBox.Show("指定されたファイルが存在しません。" & vbCrLf & "ファイル名：" & strWpFile, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Function
        End If

        ' Check mode stops here with the file found and returns True.
        If bExistCheck = False Then
            If strctMySubject.sInitWpApp.ToLower() = "word" Then
                objWP = CreateObject("Word.Application")
                ' The third argument of Documents.Open opens the document read-only.
                objWP.Documents.Open(strWpFile, , True)

                '閲覧モードの解除
                If 15 <= objWP.Version Then
                    ' Runs only when the version is 15 or higher.
                    objWP.ActiveWindow.View.ReadingLayout = False
                End If

                ' Only files before 2010 need a jump, since later answers come from the separate
                ' "a" file.
                If bJumpAns Then
                    If 2010 > iYear Then
                        If 2004 <= iYear Then
                            ' In Word's GoTo, -1 selects a bookmark by name.
                            objWP.Selection.GoTo(-1, , , "【解答】")
                        Else
                            strBookMarkAns = ""
                            Try
                                ' The bookmark name is taken from pv_csBookMarkAnsA at the last
                                ' character of sDaimonNo minus one, so "3" gives index 2. Any
                                ' failure is swallowed and the file still opens.
                                strBookMarkAns = pv_csBookMarkAnsA(VB.Right(sDaimonNo, 1) - 1)
                                objWP.Selection.GoTo(-1, , , strBookMarkAns)
                            Catch ex As Exception

                            End Try

                        End If
                    End If
                End If
            Else

                objWP = CreateObject("JXW.Application")

                objWP.Documents.Open(strWpFile, , , , , , , 3)

                If bJumpAns Then
                    If 2010 > iYear Then
                        If 2004 <= iYear Then
                            objWP.TaroLibrary.JumpBookmark("【解答】")
                        Else
                            strBookMarkAns = ""
                            Try
                                strBookMarkAns = pv_csBookMarkAnsA(VB.Right(sDaimonNo, 1) - 1)
                                objWP.TaroLibrary.JumpBookmark(strBookMarkAns)
                            Catch ex As Exception

                            End Try

                        End If
                    End If
                End If
            End If


            ' The window is shown and brought forward only after any jump.
            objWP.Visible = True
            objWP.Activate()

            'オブジェクトの解放
            objWP = Nothing
        End If

        ' True means the file exists and, outside check mode, has been opened.
        DispWpFile_A = True

    End Function
End Class
