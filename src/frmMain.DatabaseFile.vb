' Works out at startup which index database file to use, finds any older installation's copy, and
' swaps in a newer versioned file. It also holds small grid helpers and a save step that runs when
' the form closes. SetDBFileName fills the shared fields pb_sIndexFilePath, pb_sNewIndexFilePath,
' pb_sOldIndexFilePath, pb_sOldIndexFileVersion and pb_sOldProgramName. It first finds a
' replacement file, then, for admin users, checks the registry for older installations, and
' finally renames the replacement onto the fixed file name; if no usable file is found, the
' application ends. When the form closes, the text edited in rtxtKaniHyouji is written to the
' current row of the active grid in both the working and the master database.
Imports System.IO
Imports System.Data.OleDb

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "宣言"
#End Region

    ''' <summary>
    ''' Must run before anything opens the index database, because it sets every path field used
    ''' later. If a replacement file exists, it may also delete and rename files on disk.
    ''' </summary>
    Private Sub SetDBFileName()
        Dim iIndex1 As Integer
        Dim sTmp As String = GetSeparator(strctMySubject.sDatabaseDir)    '末尾に¥をつけない設定の場合の分岐
        pb_sIndexFilePath = strctMySubject.sDatabaseDir & sTmp & "IndexTbl_P.mdb"
        ' The "?" wildcard only tests whether some file matching "v2" plus two characters exists;
        ' the real name is chosen by the numbered loop below.
        pb_sNewIndexFilePath = strctMySubject.sDatabaseDir & sTmp & "IndexTbl_P_v2??.mdb"

        ' Dir returns an empty string when nothing matches the pattern.
        If "" <> Dir(pb_sNewIndexFilePath) Then
            For iIndex1 = 200 To 299
                ' Format(205, "_v###") gives "_v205", so this tries IndexTbl_P_v200.mdb, then
                ' v201, and so on, stopping at the lowest number that exists. If the wildcard
                ' matched a name outside 200–299, nothing exists and the path is left ending in
                ' _v299.mdb.
                pb_sNewIndexFilePath = strctMySubject.sDatabaseDir & sTmp & "IndexTbl_P" & Format(iIndex1, "_v###") & ".mdb"
                Try
                    If File.Exists(pb_sNewIndexFilePath) = True Then Exit For
                Catch ex As Exception
                End Try
            Next
        Else
            ' This name is not checked here; the File.Exists tests at the end decide whether it is
            ' used.
            pb_sNewIndexFilePath = strctMySubject.sDatabaseDir & sTmp & "IndexTbl_P_v200.mdb"    '必ず、データベースファイルはある？！！新規作成？
        End If

        ' These are the defaults kept when no older installation is found; the version stays empty
        ' in that case.
        pb_sOldIndexFileVersion = "" : pb_sOldProgramName = "Xam2012"

        ' Each block below checks one older product key, from newest to oldest. A block runs only
        ' while no old path has been found yet, so the first installation that has an existing
        ' IndexTbl_P.mdb wins.
        Try
            If strctMySubject.sUserLevel.ToLower = "admin" Then
                ' The 2011 and 2010 keys store the folder under DatabaseDir, while the 2009 and
                ' older keys use InstallDir.
                Dim sDataBaseDir As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2011\" & strctMySubject.sSubjectNameEN, "DatabaseDir", "")
                Dim sProductVersion As String = ""
                pb_sOldIndexFilePath = sDataBaseDir & GetSeparator(sDataBaseDir) & "IndexTbl_P.mdb"
                If Not File.Exists(pb_sOldIndexFilePath) Then
                    ' Throwing an empty exception jumps to the Catch, which clears the path so the
                    ' next older key gets its turn.
                    Throw New Exception("")
                End If
                sProductVersion = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2011\" & strctMySubject.sSubjectNameEN & "\INFO", "ProductVersion", "")
                Try
                    ' The registry text is parsed as a number, formatted with at most two
                    ' decimals, and cut to four characters. For example, "3.125" becomes "3.13",
                    ' and "12.345" becomes "12.35" and then "12.3". Text that cannot be parsed
                    ' leaves the version empty.
                    pb_sOldIndexFileVersion = Strings.Left(Format(CDbl(sProductVersion), "0.0#"), 4)
                Catch ex As Exception
                    pb_sOldIndexFileVersion = ""
                End Try
                pb_sOldProgramName = "Xam2011"
                ' Leaves the Try with the path still set, so every later block is skipped.
                Exit Try
            Else
                ' Users who are not admin never get an old path, so for them all the probe blocks
                ' leave it empty.
                pb_sOldIndexFilePath = ""
            End If
        Catch ex As Exception
            pb_sOldIndexFilePath = ""
        End Try

        If "" = pb_sOldIndexFilePath Then
            Try
                If strctMySubject.sUserLevel.ToLower = "admin" Then
                    Dim sDataBaseDir As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2010\" & strctMySubject.sSubjectNameEN, "DatabaseDir", "")
                    Dim sProductVersion As String = ""
                    pb_sOldIndexFilePath = sDataBaseDir & GetSeparator(sDataBaseDir) & "IndexTbl_P.mdb"
                    If Not File.Exists(pb_sOldIndexFilePath) Then
                        Throw New Exception("")
                    End If
                    sProductVersion = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2010\" & strctMySubject.sSubjectNameEN & "\INFO", "ProductVersion", "")
                    Try
                        pb_sOldIndexFileVersion = Strings.Left(Format(CDbl(sProductVersion), "0.0#"), 4)
                    Catch ex As Exception
                        pb_sOldIndexFileVersion = ""
                    End Try
                    pb_sOldProgramName = "Xam2010"
                    Exit Try
                Else
                    pb_sOldIndexFilePath = ""
                End If
            Catch ex As Exception
                pb_sOldIndexFilePath = ""
            End Try
        End If

        If "" = pb_sOldIndexFilePath Then
            Try
                If strctMySubject.sUserLevel.ToLower = "admin" Then
                    ' From this key down, the folder is read from InstallDir instead of
                    ' DatabaseDir.
                    Dim sDataBaseDir As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2009\" & strctMySubject.sSubjectNameEN, "InstallDir", "")
                    Dim sProductVersion As String = ""
                    pb_sOldIndexFilePath = sDataBaseDir & GetSeparator(sDataBaseDir) & "IndexTbl_P.mdb"
                    If Not File.Exists(pb_sOldIndexFilePath) Then
                        Throw New Exception("")
                    End If
                    sProductVersion = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2009\" & strctMySubject.sSubjectNameEN & "\INFO", "ProductVersion", "")
                    Try
                        pb_sOldIndexFileVersion = Strings.Left(Format(CDbl(sProductVersion), "0.0#"), 4)
                    Catch ex As Exception
                        pb_sOldIndexFileVersion = ""
                    End Try
                    pb_sOldProgramName = "Xam2009"
                    Exit Try
                Else
                    pb_sOldIndexFilePath = ""
                End If
            Catch ex As Exception
                pb_sOldIndexFilePath = ""
            End Try
        End If

        If "" = pb_sOldIndexFilePath Then
            Try
                If strctMySubject.sUserLevel.ToLower = "admin" Then
                    Dim sDataBaseDir As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2008\" & strctMySubject.sSubjectNameEN, "InstallDir", "")
                    Dim sProductVersion As String = ""
                    pb_sOldIndexFilePath = sDataBaseDir & GetSeparator(sDataBaseDir) & "IndexTbl_P.mdb"
                    If Not File.Exists(pb_sOldIndexFilePath) Then
                        Throw New Exception("")
                    End If
                    sProductVersion = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2008\" & strctMySubject.sSubjectNameEN & "\INFO", "ProductVersion", "")
                    Try
                        pb_sOldIndexFileVersion = Strings.Left(Format(CDbl(sProductVersion), "0.0#"), 4)
                    Catch ex As Exception
                        pb_sOldIndexFileVersion = ""
                    End Try
                    pb_sOldProgramName = "Xam2008"
                    Exit Try
                Else
                    pb_sOldIndexFilePath = ""
                End If
            Catch ex As Exception
                pb_sOldIndexFilePath = ""
            End Try
        End If

        If "" = pb_sOldIndexFilePath Then
            Try
                If strctMySubject.sUserLevel.ToLower = "admin" Then
                    Dim sDataBaseDir As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2007\" & strctMySubject.sSubjectNameEN, "InstallDir", "")
                    Dim sProductVersion As String = ""
                    pb_sOldIndexFilePath = sDataBaseDir & GetSeparator(sDataBaseDir) & "IndexTbl_P.mdb"
                    If Not File.Exists(pb_sOldIndexFilePath) Then
                        Throw New Exception("")
                    End If
                    sProductVersion = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2007\" & strctMySubject.sSubjectNameEN & "\INFO", "ProductVersion", "")
                    Try
                        pb_sOldIndexFileVersion = Strings.Left(Format(CDbl(sProductVersion), "0.0#"), 4)
                    Catch ex As Exception
                        pb_sOldIndexFileVersion = ""
                    End Try
                    pb_sOldProgramName = "Xam2007"
                    Exit Try
                Else
                    pb_sOldIndexFilePath = ""
                End If
            Catch ex As Exception
                pb_sOldIndexFilePath = ""
            End Try
        End If

        If "" = pb_sOldIndexFilePath Then
            Try
                If strctMySubject.sUserLevel.ToLower = "admin" Then
                    Dim sDataBaseDir As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2006\" & strctMySubject.sSubjectNameEN, "InstallDir", "")
                    Dim sProductVersion As String = ""
                    pb_sOldIndexFilePath = sDataBaseDir & GetSeparator(sDataBaseDir) & "IndexTbl_P.mdb"
                    If Not File.Exists(pb_sOldIndexFilePath) Then
                        Throw New Exception("")
                    End If
                    sProductVersion = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2006\" & strctMySubject.sSubjectNameEN & "\INFO", "ProductVersion", "")
                    Try
                        pb_sOldIndexFileVersion = Strings.Left(Format(CDbl(sProductVersion), "0.0#"), 4)
                    Catch ex As Exception
                        pb_sOldIndexFileVersion = ""
                    End Try
                    pb_sOldProgramName = "Xam2006"
                    Exit Try
                Else
                    pb_sOldIndexFilePath = ""
                End If
            Catch ex As Exception
                pb_sOldIndexFilePath = ""
            End Try
        End If

        If "" = pb_sOldIndexFilePath Then
            Try
                If strctMySubject.sUserLevel.ToLower = "admin" Then
                    Dim sDataBaseDir As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2005\" & strctMySubject.sSubjectNameEN, "InstallDir", "")
                    Dim sProductVersion As String = ""
                    pb_sOldIndexFilePath = sDataBaseDir & GetSeparator(sDataBaseDir) & "IndexTbl_P.mdb"
                    If Not File.Exists(pb_sOldIndexFilePath) Then
                        Throw New Exception("")
                    End If
                    sProductVersion = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2005\" & strctMySubject.sSubjectNameEN & "\INFO", "ProductVersion", "")
                    Try
                        pb_sOldIndexFileVersion = Strings.Left(Format(CDbl(sProductVersion), "0.0#"), 4)
                    Catch ex As Exception
                        pb_sOldIndexFileVersion = ""
                    End Try
                    pb_sOldProgramName = "Xam2005"
                    Exit Try
                Else
                    pb_sOldIndexFilePath = ""
                End If
            Catch ex As Exception
                pb_sOldIndexFilePath = ""
            End Try
        End If

        If "" = pb_sOldIndexFilePath Then
            Try
                If strctMySubject.sUserLevel.ToLower = "admin" Then
                    Dim sDataBaseDir As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2004\" & strctMySubject.sSubjectNameEN, "InstallDir", "")
                    Dim sProductVersion As String = ""
                    pb_sOldIndexFilePath = sDataBaseDir & GetSeparator(sDataBaseDir) & "IndexTbl_P.mdb"
                    If Not File.Exists(pb_sOldIndexFilePath) Then
                        Throw New Exception("")
                    End If
                    sProductVersion = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\LANRILOR\XAM2004\" & strctMySubject.sSubjectNameEN & "\INFO", "ProductVersion", "")
                    Try
                        pb_sOldIndexFileVersion = Strings.Left(Format(CDbl(sProductVersion), "0.0#"), 4)
                    Catch ex As Exception
                        pb_sOldIndexFileVersion = ""
                    End Try
                    pb_sOldProgramName = "Xam2004"
                    Exit Try
                Else
                    pb_sOldIndexFilePath = ""
                End If
            Catch ex As Exception
                pb_sOldIndexFilePath = ""
            End Try
        End If

        ' The replacement file is renamed onto the fixed name only if it exists. Otherwise the
        ' existing fixed-name file is used unchanged, and if neither file exists the program
        ' stops.
        Try
            If "" = pb_sOldIndexFilePath Then
                If File.Exists(pb_sNewIndexFilePath) Then
                    Dim fi As New FileInfo(pb_sIndexFilePath)
                    ' A current file longer than one byte is treated as real data and becomes the
                    ' old source to carry over. ShowDialog blocks, so the file is deleted only
                    ' after frmSucceedDB closes.
                    If fi.Exists AndAlso 1L < fi.Length Then : pb_sOldIndexFilePath = pb_sIndexFilePath : Dim f As New frmSucceedDB : f.ShowDialog() : End If

                    Try
                        ' An error while deleting is ignored. If the file is still there, the
                        ' Rename below fails because the target exists, and the outer Catch ends
                        ' the program.
                        Kill(pb_sIndexFilePath)
                    Catch ex As Exception
                    End Try
                    Rename(pb_sNewIndexFilePath, pb_sIndexFilePath)
                ElseIf File.Exists(pb_sIndexFilePath) Then
                Else
                    ' Neither the replacement nor the current file exists, so there is nothing to
                    ' open.
                    Throw New Exception("データベースファイル「" & pb_sIndexFilePath & "」が見つかりません。")
                End If
            ElseIf File.Exists(pb_sNewIndexFilePath) Then
                Dim fi As New FileInfo(pb_sIndexFilePath)
                ' A non-empty current file overrides the path found in the registry and is
                ' labelled "Xam2011", while the version read from the registry is kept. Unlike the
                ' first branch, the dialog is shown even when the current file is missing or
                ' empty.
                If fi.Exists AndAlso 1L < fi.Length Then : pb_sOldProgramName = "Xam2011" : pb_sOldIndexFilePath = pb_sIndexFilePath : Dim f As New frmSucceedDB : f.ShowDialog() : Else : Dim f As New frmSucceedDB : f.ShowDialog() : End If

                Try
                    Kill(pb_sIndexFilePath)
                Catch ex As Exception
                End Try
                Rename(pb_sNewIndexFilePath, pb_sIndexFilePath)
            ElseIf File.Exists(pb_sIndexFilePath) Then
            Else
                Throw New Exception("データベースファイル「" & pb_sIndexFilePath & "」が見つかりません。")
            End If
        Catch ex As Exception
            ' Any failure in choosing or swapping the file is fatal: a message is shown, and then
            ' the process ends at once.
            MsgBox("データベースファイルが見つからないか、アクセスできません。", MsgBoxStyle.Critical, "エラー")
            Application.Exit() : End
        End Try
    End Sub
    ''' <summary>
    ''' Returns the row count of the table named by the grid's DataMember inside its DataSet source.
    ''' Because the result is set to 0 first, a source that is not a DataSet, a missing table, or
    ''' any other error returns 0.
    ''' </summary>
    Public Function GetRecordsCount(ByRef grdData As DataGridExLib.clsDataGridEx) As Integer
        Dim dsData As DataSet
        Dim dtbData As DataTable

        Try
            'Gridのレコード数を調べる
            GetRecordsCount = 0
            dsData = CType(grdData.DataSource, DataSet)
            dtbData = dsData.Tables(grdData.DataMember)
            GetRecordsCount = dtbData.Rows.Count
        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Returns the current row of the grid.
    ''' </summary>
    Public Function GetSelectedLine_dbResult(ByRef grdData As DataGridExLib.clsDataGridEx) As Integer
        Return grdData.CurrentCell.RowNumber
    End Function
#Region "イベントハンドラー"
    ''' <summary>
    ''' Saves the edited text only when the box is editable and the active grid is 0 or 1; any other
    ''' state closes the form without writing. Errors are swallowed, so a failed save never stops
    ''' the form from closing.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        pb_bClosingForm = True '他フォームを閉じる。dev表示中
        Dim connST As New OleDbConnection
        Dim iCurrentRow As Integer
        ' A read-only box means no edit is pending. This exit happens before the Try, so nothing
        ' is written.
        If rtxtKaniHyouji.ReadOnly = True Then Exit Sub
        Try
            ' An active grid value of 0 means dgResult and 1 means dgWel. Any other value leaves
            ' without saving, and the Finally still disposes the connection.
            Select Case pv_iActiveGrid
                Case 0 : iCurrentRow = dgResult.CurrentCell.RowNumber
                Case 1 : iCurrentRow = dgWel.CurrentCell.RowNumber
                Case Else : Exit Sub
            End Select
            Dim sTmp As String = Trim(rtxtKaniHyouji.Text)
            ' Trim runs first, so text made only of whitespace is also stored as a single space.
            If sTmp = "" Then sTmp = " " '真に空にすると、複数行表示ができない
            Dim strSQL As String
            Dim sDaimonNo As String = ""
            ' OleDb binds "?" markers by position, not by name. The ExamText parameter must
            ' therefore be added before DaimonNo, and the names given to Add do not matter.
            strSQL = "UPDATE MainIndex SET ExamText=? "

            Select Case pv_iActiveGrid
                ' The DaimonNo key is read from column 22 of the current row, the same column for
                ' both grids.
                Case 0 : strSQL = strSQL & "WHERE DaimonNo=?" : sDaimonNo = GetStringFromDataGrid(dgResult, iCurrentRow, 22)
                Case 1 : strSQL = strSQL & "WHERE DaimonNo=?" : sDaimonNo = GetStringFromDataGrid(dgWel, iCurrentRow, 22)
            End Select

            ' The same update runs first against the working database and then against the master
            ' database. If the first run fails, the master is not updated.
            connST.ConnectionString = CreateDBConnStr()
            connST.Open()
            Dim cmdT As New OleDbCommand(strSQL, connST)
            cmdT.Parameters.Add("@ExamText", OleDbType.LongVarWChar).Value = sTmp
            cmdT.Parameters.Add("@DaimonNo", OleDbType.VarWChar).Value = sDaimonNo
            cmdT.ExecuteNonQuery()
            connST.Close()

            connST.ConnectionString = CreateMasterDBConnStr()
            connST.Open()
            ' A new command is built because the first one is tied to the connection as it was
            ' before it was closed and given a new connection string.
            cmdT = New OleDbCommand(strSQL, connST)
            cmdT.Parameters.Add("@ExamText", OleDbType.LongVarWChar).Value = sTmp
            cmdT.Parameters.Add("@DaimonNo", OleDbType.VarWChar).Value = sDaimonNo
            cmdT.ExecuteNonQuery()
            connST.Close()
        Catch ex As Exception
        Finally
            ' The Finally also runs when the Try is left by Exit Sub, so the connection is
            ' disposed on every path that enters the Try.
            connST.Dispose()
        End Try
    End Sub
#End Region

End Class
