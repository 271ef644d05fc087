' Queues registry writes in a shared module array and commits them in one batch. The batch goes to
' an external tool through a temporary Shift_JIS file, and the tool is run with elevation on
' platforms other than XP. Callers must reset the queue, add entries, commit with the all-empty
' call and then reset again, as WriteRegistInfo does. The other two writers store dialog flags
' through SetRegValue. Each returns an empty string on success, or the error number and
' description.
Imports DataGridExLib

Imports System.Data.SqlClient
Imports Microsoft.Win32

Partial Module mdlCommon

    ''' <summary>
    ''' The arguments pick one of three modes: bReset True clears the queue, bReset False with key,
    ''' name and value all empty commits it, and any other call appends one key-path/name/value
    ''' triple. Returns False on any failure.
    ''' </summary>
    Private Function SetRegValueUAC(Optional ByVal bReset As Boolean = True, Optional ByVal bSubject As Boolean = True, Optional ByVal sKey As String = "", Optional ByVal sName As String = "", Optional ByVal sValue As String = "") As Boolean

        Dim bRet As Boolean = True
        Try

            If bReset = True Then   ' 初期化

                Erase pv_sSetValueHKLM

            Else
                If sKey = "" And sName = "" And sValue = "" Then

                    Dim sTempFile As String
                    Dim ps As Process
                    Dim iRet As Integer

                    sTempFile = System.IO.Path.GetTempFileName()

                    ps = New Process()
                    iRet = -1

                    Try
                        ' Each array element becomes one line, so each triple occupies three
                        ' consecutive lines for the tool to read.
                        System.IO.File.WriteAllLines(sTempFile, pv_sSetValueHKLM, System.Text.Encoding.GetEncoding("Shift_JIS"))

                        With ps
                            .StartInfo.FileName = strctMySubject.sInitInstallDir & GetSeparator(strctMySubject.sInitInstallDir) & REG_TOOL
                            .StartInfo.Arguments = "" & Chr(34) & sTempFile & Chr(34)
                            ' RunAs requests elevation; on XP the verb is left unset and the tool
                            ' starts normally.
                            If pb_enumWindowsPlatformID <> WindowsPlatformID.WINDOWS_XP Then
                                .StartInfo.Verb = "RunAs"
                            End If

                            .Start()
                            ' Blocks until the tool finishes so its exit code can be read and the
                            ' temp file deleted afterward.
                            .WaitForExit()
                            iRet = .ExitCode
                            .Close()
                        End With

                    Catch oExcept As Exception
                        Erase pv_sSetValueHKLM
                        bRet = False
                        ' Error 5 closes the process and falls through to cleanup with iRet still
                        ' -1, so the result stays False. Other errors show a message and return at
                        ' once.
                        If Err.Number = 5 Then
                            ps.Close()
                        Else
                            MessageBox.Show("mdlCommon:SetRegValueUAC：" & Err.Number & vbNewLine & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return bRet
                        End If
                    End Try

                    Try
                        ' Deletion failures are ignored so they cannot change the result.
                        My.Computer.FileSystem.DeleteFile(sTempFile)
                    Catch ex As Exception
                    End Try

                    ' The queue is cleared whether or not the tool succeeded.
                    Erase pv_sSetValueHKLM

                    ' Only exit code 0 counts as success.
                    If iRet = 0 Then    '等価

                    Else
                        bRet = False
                        Exit Try
                    End If

                Else
                    Dim iUBound As Integer

                    ' Example: the first entry sizes the array to indices 0 to 2. The next call
                    ' finds UBound 2, sets iUBound to 3, grows the array to 0 to 5 and writes at
                    ' 3, 4 and 5.
                    If pv_sSetValueHKLM Is Nothing Then
                        iUBound = 0
                        ReDim pv_sSetValueHKLM(iUBound + 2)
                    Else
                        iUBound = UBound(pv_sSetValueHKLM) + 1
                        ReDim Preserve pv_sSetValueHKLM(iUBound + 2)
                    End If

                    ' For example, sKey "INFO" with bSubject True gives LANRILOR\XAM2012\(subject
                    ' English name)\INFO.
                    pv_sSetValueHKLM(iUBound + 0) = "LANRILOR\XAM2012" & IIf(bSubject = True, "\" & strctMySubject.sSubjectNameEN, "") & IIf("" = sKey, "", "\" & sKey)
                    pv_sSetValueHKLM(iUBound + 1) = sName
                    pv_sSetValueHKLM(iUBound + 2) = sValue

                End If

            End If

        Catch oExcept As Exception
            bRet = False
        End Try

        Return bRet

    End Function

#Region "mylogin.xml"

    ''' <summary>
    ''' 設定内容をレジストリに保存する
    ''' </summary>
    ''' <returns>戻り値"" = 正常</returns>
    ''' <remarks>
    ''' </remarks>
    Public Function WriteRegistInfo(ByVal sKey As String) As String

        Dim sSerialNo As String

        sSerialNo = strctMySubject.sSerialKey

        Try
            WriteRegistInfo = ""

            ' Both the stored serial key and the new key must be non-blank; otherwise a message is
            ' returned and nothing is queued.
            If "" = Trim(sSerialNo) Then
                WriteRegistInfo = "シリアルNo.が入力されていません。"
            ElseIf "" = Trim(sKey) Then
                WriteRegistInfo = "キーが入力されていません。"
            Else

                ''初期化
                SetRegValueUAC(True, True)

                ' Queues REGKEY = sKey under the subject's INFO key.
                SetRegValueUAC(False, True, "INFO", "REGKEY", sKey)

                '情報をレジストリにセット（強制的にHKLM）
                If False = SetRegValueUAC(False) Then
                    ' A failed commit is only shown to the user; the function still returns an
                    ' empty string.
                    MsgBox("設定内容を保存できませんでした", MsgBoxStyle.Exclamation, MSGTTL_ERR)
                End If

                ' Clears the queue so later batches start empty.
                SetRegValueUAC(True, True)

            End If

        Catch oExcept As Exception
            WriteRegistInfo = Err.Number & ":" & Err.Description
        End Try

        Return WriteRegistInfo

    End Function

    ''' <summary>
    ''' 設定内容をレジストリに保存する：やることボタン
    ''' </summary>
    ''' <returns>戻り値"" = 正常</returns>
    ''' <remarks>
    ''' </remarks>
    Public Function WriteRegistToDo() As String

        Try
            WriteRegistToDo = ""

            ' SetRegValue's return value is not checked; only an exception produces a non-empty
            ' result.
            SetRegValue("EnableRegDialog", "false")

        Catch oExcept As Exception
            WriteRegistToDo = Err.Number & ":" & Err.Description
        End Try

    End Function

    ''' <summary>
    ''' 設定内容をレジストリに保存する：詳細検索年度フレーム
    ''' </summary>
    ''' <returns>戻り値"" = 正常</returns>
    ''' <remarks>
    ''' </remarks>
    Public Function WriteRegistSearchNendo(ByRef bEnabled As Boolean) As String

        Try
            WriteRegistSearchNendo = ""

            ' Stores the flag as the text "true" or "false"; bEnabled is read but never assigned.
            SetRegValue("EnableNendoDialog", IIf(bEnabled = True, "true", "false"))

        Catch oExcept As Exception
            WriteRegistSearchNendo = Err.Number & ":" & Err.Description
        End Try

    End Function

#End Region

End Module
