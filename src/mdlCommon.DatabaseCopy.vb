' Keeps the local exam-index database in step with a master copy and with downloaded update files.
' CopyMDB_MasterToUser compares each year's Select flag in YearSelect with the matching flag in
' strctMySubject and sorts the year into three comma lists. It then deletes MainIndex rows, copies
' selected years from the master database row by row as built INSERT statements, and rewrites the
' YearSelect flags. CopyMDB_UpdateLog copies WebUpdateLog rows from a version-numbered update file
' into the unnumbered one and then deletes the numbered file. GetDaimonToCommon looks up the
' CommonNo stored for a DaimonNo. All three depend on the shared strctMySubject settings, the
' connection-string helpers, and the DT_MAININDEX and FORMAT_* constants.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports System.Management
Imports Microsoft.Win32


Partial Friend Module mdlCommon


    '--- データベース定数定義


    '--- 日付のフォーマット

    '動作環境と教科を格納

    Structure HISTORYINDEX
        ''' <summary>
        ''' Each field holds one part of a history entry. sBunrui is declared without bounds, so it
        ''' stays Nothing until the holder sizes it with ReDim. Copying the structure copies the
        ''' array reference, not its elements.
        ''' </summary>
        Dim iTestKey As Integer
        Dim iTestID As Integer
        Dim dateDate As Date
        Dim sFileNo As String
        Dim sNendoCode As String
        Dim sDaigakumei As String
        Dim sNitteiHoushiki As String
        Dim sGakubuGakka As String
        Dim iMondaiNo As Integer
        Dim sFindItems As String
        Dim sDaimonNo As String
        Dim sKousyuName As String
        Dim sPrefName As String
        Dim sSetName As String
        Dim sBunrui() As String
        Dim sMemo As String
        Dim sFileID As String
        Dim sErrMsg As String
        Dim sHenshu As String
        Dim sKaitou As String
        Dim sNannido As String
        Dim sHoshiki As String
        Dim iDaimonID As Integer
        Dim sCommonNo As String '大門に紐づく共通問題かどうか
        Dim sNyushiInfo As String
    End Structure


    ''' <summary>
    ''' Runs in a fixed order: work out the year lists, delete rows for the delete list, delete and
    ''' deselect the change list, then re-copy the existing list from the master and mark it
    ''' selected. Deleting first means a year in both the delete list and the existing list is
    ''' cleared before it is copied again, so its rows are not doubled. Any exception ends the work
    ''' and is shown in a message box, so callers get no error back.
    ''' </summary>
    Public Sub CopyMDB_MasterToUser(Optional ByVal bViewProgress As Boolean = True)
        Dim adpt_MainIndex As OleDbDataAdapter
        Dim ads_YearSelect As OleDb.OleDbDataAdapter
        ' Opened only implicitly, by the data adapter that reads the master MainIndex rows.
        Dim conn_Master As New OleDb.OleDbConnection
        Dim conn As New OleDb.OleDbConnection
        Dim ds As New DataSet
        Dim ds_yearselect As New DataSet
        Dim cmd As New OleDbCommand
        ' Set once conn has been opened explicitly. The Catch block uses it to decide whether to
        ' close the connection and the progress form.
        Dim bOpen As Boolean
        bOpen = False

        Dim i As Integer
        ' An instance is always created here, but it is replaced and shown only when bViewProgress
        ' is True.
        Dim prog As New frmProgress

        Dim sSQL, sInsert, sValue, sNendoCode, sDeleteNendoCode, sChangeNendoCode As String

        Try

            '-----------------------------------------------------------
            '年度選択を取得
            '-----------------------------------------------------------
            conn.ConnectionString = CreateDBConnStr()
            sSQL = "SELECT * FROM YearSelect ORDER BY Year DESC"
            ads_YearSelect = New OleDb.OleDbDataAdapter(sSQL, conn)
            ' Fill opens and closes conn by itself, so the connection is not yet open when the
            ' year lists are built.
            ads_YearSelect.Fill(ds_yearselect, "t_YearSelect")

            ' Each list is built as ",y1,y2" with a leading comma. A "0" is added in front before
            ' use, so the list becomes a valid IN(...) list.
            sNendoCode = "" '存在する年度を格納する
            sChangeNendoCode = "" 'ユーザーMDBと選択が変わるもの
            sDeleteNendoCode = "" 'ユーザーMDBに存在、現在選択OFF

            With ds_yearselect.Tables("t_YearSelect")
                For i = 0 To .Rows.Count - 1
                    With .Rows(i)
                        ' Only the years 2000 through 2012 have a Case. Any other Year value
                        ' matches no Case and is ignored, even if it is selected.
                        Select Case Val(.Item("Year"))
                            Case 2012
                                ' Example: Year 2010 with Select False and strctMySubject.b2010
                                ' True adds 2010 to both sDeleteNendoCode and sNendoCode. The
                                ' year's rows are deleted and then copied again from the master.
                                ' With Select True and b2010 False, it goes only into
                                ' sChangeNendoCode.
                                If .Item("Select") = True Then
                                    If strctMySubject.b2012 = False Then
                                        sChangeNendoCode = sChangeNendoCode & "," & 2012 'ユーザーMDBに取得(選択が変わるもの)
                                    End If
                                Else
                                    sDeleteNendoCode = sDeleteNendoCode & "," & 2012 '2012は削除予定
                                    If strctMySubject.b2012 Then
                                        sNendoCode = sNendoCode & "," & 2012 'ユーザーMDBに存在する
                                    End If
                                End If
                            Case 2011
                                If .Item("Select") = True Then
                                    If strctMySubject.b2011 = False Then
                                        sChangeNendoCode = sChangeNendoCode & "," & 2011 'ユーザーMDBに取得(選択が変わるもの)
                                    End If
                                Else
                                    sDeleteNendoCode = sDeleteNendoCode & "," & 2011 '2011は削除予定
                                    If strctMySubject.b2011 Then
                                        sNendoCode = sNendoCode & "," & 2011 'ユーザーMDBに存在する
                                    End If
                                End If
                            Case 2010
                                If .Item("Select") = True Then
                                    If strctMySubject.b2010 = False Then
                                        sChangeNendoCode = sChangeNendoCode & "," & 2010 'ユーザーMDBに取得(選択が変わるもの)
                                    End If
                                Else
                                    sDeleteNendoCode = sDeleteNendoCode & "," & 2010 '2010は削除予定
                                    If strctMySubject.b2010 Then
                                        sNendoCode = sNendoCode & "," & 2010 'ユーザーMDBに存在する
                                    End If
                                End If
                            Case 2009
                                If .Item("Select") = True Then
                                    If strctMySubject.b2009 = False Then
                                        sChangeNendoCode = sChangeNendoCode & "," & 2009 'ユーザーMDBに取得(選択が変わるもの)
                                    End If
                                Else
                                    sDeleteNendoCode = sDeleteNendoCode & "," & 2009 '2009は削除予定
                                    If strctMySubject.b2009 Then
                                        sNendoCode = sNendoCode & "," & 2009 'ユーザーMDBに存在する
                                    End If
                                End If
                            Case 2008
                                If .Item("Select") = True Then
                                    If strctMySubject.b2008 = False Then
                                        sChangeNendoCode = sChangeNendoCode & "," & 2008 'ユーザーMDBに取得(選択が変わるもの)
                                    End If
                                Else
                                    sDeleteNendoCode = sDeleteNendoCode & "," & 2008 '2008は削除予定
                                    If strctMySubject.b2008 Then
                                        sNendoCode = sNendoCode & "," & 2008 'ユーザーMDBに存在する
                                    End If
                                End If
                            Case 2007
                                If .Item("Select") = True Then
                                    If strctMySubject.b2007 = False Then
                                        sChangeNendoCode = sChangeNendoCode & "," & 2007 'ユーザーMDBに取得(選択が変わるもの)
                                    End If
                                Else
                                    sDeleteNendoCode = sDeleteNendoCode & "," & 2007 '2007は削除予定
                                    If strctMySubject.b2007 Then
                                        sNendoCode = sNendoCode & "," & 2007 'ユーザーMDBに存在する
                                    End If
                                End If
                            Case 2006
                                If .Item("Select") = True Then
                                    If strctMySubject.b2006 = False Then
                                        sChangeNendoCode = sChangeNendoCode & "," & 2006 'ユーザーMDBに取得(選択が変わるもの)
                                    End If
                                Else
                                    sDeleteNendoCode = sDeleteNendoCode & "," & 2006 '2006は削除予定
                                    If strctMySubject.b2006 Then
                                        sNendoCode = sNendoCode & "," & 2006 'ユーザーMDBに存在する
                                    End If
                                End If
                            Case 2005
                                If .Item("Select") = True Then
                                    If strctMySubject.b2005 = False Then
                                        sChangeNendoCode = sChangeNendoCode & "," & 2005 'ユーザーMDBに取得(選択が変わるもの)
                                    End If
                                Else
                                    sDeleteNendoCode = sDeleteNendoCode & "," & 2005 '2005は削除予定
                                    If strctMySubject.b2005 Then
                                        sNendoCode = sNendoCode & "," & 2005 'ユーザーMDBに存在する
                                    End If
                                End If
                            Case 2004
                                If .Item("Select") = True Then
                                    If strctMySubject.b2004 = False Then
                                        sChangeNendoCode = sChangeNendoCode & "," & 2004 'ユーザーMDBに取得(選択が変わるもの)
                                    End If
                                Else
                                    sDeleteNendoCode = sDeleteNendoCode & "," & 2004 '2004は削除予定
                                    If strctMySubject.b2004 Then
                                        sNendoCode = sNendoCode & "," & 2004 'ユーザーMDBに存在する
                                    End If
                                End If
                            Case 2003
                                If .Item("Select") = True Then
                                    If strctMySubject.b2003 = False Then
                                        sChangeNendoCode = sChangeNendoCode & "," & 2003 'ユーザーMDBに取得(選択が変わるもの)
                                    End If
                                Else
                                    sDeleteNendoCode = sDeleteNendoCode & "," & 2003 '2003は削除予定
                                    If strctMySubject.b2003 Then
                                        sNendoCode = sNendoCode & "," & 2003 'ユーザーMDBに存在する
                                    End If
                                End If
                            Case 2002
                                If .Item("Select") = True Then
                                    If strctMySubject.b2002 = False Then
                                        sChangeNendoCode = sChangeNendoCode & "," & 2002 'ユーザーMDBに取得(選択が変わるもの)
                                    End If
                                Else
                                    sDeleteNendoCode = sDeleteNendoCode & "," & 2002 '2002は削除予定
                                    If strctMySubject.b2002 Then
                                        sNendoCode = sNendoCode & "," & 2002 'ユーザーMDBに存在する
                                    End If
                                End If
                            Case 2001
                                If .Item("Select") = True Then
                                    If strctMySubject.b2001 = False Then
                                        sChangeNendoCode = sChangeNendoCode & "," & 2001 'ユーザーMDBに取得(選択が変わるもの)
                                    End If
                                Else
                                    sDeleteNendoCode = sDeleteNendoCode & "," & 2001 '2001は削除予定
                                    If strctMySubject.b2001 Then
                                        sNendoCode = sNendoCode & "," & 2001 'ユーザーMDBに存在する
                                    End If
                                End If
                            Case 2000
                                If .Item("Select") = True Then
                                    If strctMySubject.b2000 = False Then
                                        sChangeNendoCode = sChangeNendoCode & "," & 2000 'ユーザーMDBに取得(選択が変わるもの)
                                    End If
                                Else
                                    sDeleteNendoCode = sDeleteNendoCode & "," & 2000 '2000は削除予定
                                    If strctMySubject.b2000 Then
                                        sNendoCode = sNendoCode & "," & 2000 'ユーザーMDBに存在する
                                    End If
                                End If
                        End Select
                    End With
                Next
                ' When no list gained a year, the sub returns before any connection is opened or
                ' any progress form is shown.
                If "" = sNendoCode And "" = sChangeNendoCode And "" = sDeleteNendoCode Then
                    Exit Sub
                End If

            End With

            '-----------------------------------------------------------
            'ユーザーMDBから不要なレコードを削除
            '-----------------------------------------------------------

            If bViewProgress Then
                prog = New frmProgress
                prog.Show()
                prog.Refresh()
            End If


            ' Opened explicitly so that every following DELETE, INSERT and UPDATE runs on one open
            ' connection.
            conn.Open()
            bOpen = True 'オブジェクトオープン済み(エラー時にクローズ処理)

            cmd.Connection = conn

            ' Every year whose Select flag is off lands here, whether or not strctMySubject marks
            ' it.
            If Not "" = sDeleteNendoCode Then
                '過去問データ(MainIndexテーブル)のデータ削除
                If bViewProgress Then
                    prog.PerformStep()
                    Application.DoEvents()
                End If
                ' For example, ",2012,2011" becomes "0,2012,2011", which removes the leading empty
                ' list item.
                sDeleteNendoCode = "0" & sDeleteNendoCode
                cmd.CommandText = "DELETE FROM MainIndex WHERE NendoCode IN(" & sDeleteNendoCode & ")"
                cmd.ExecuteNonQuery()

            End If

            ' These are years still selected in YearSelect but not enabled in strctMySubject.
            ' Their rows are removed and their flag is cleared, and they are not copied again.
            If Not "" = sChangeNendoCode Then
                '過去問データ(MainIndexテーブル)のデータ削除
                If bViewProgress Then
                    prog.PerformStep()
                    Application.DoEvents()
                End If
                sChangeNendoCode = "0" & sChangeNendoCode
                cmd.CommandText = "DELETE FROM MainIndex WHERE NendoCode IN(" & sChangeNendoCode & ")"
                cmd.ExecuteNonQuery()
                ' Uses the same "0"-prefixed list as the DELETE, so Select is cleared for exactly
                ' the years whose rows were just removed.
                cmd.CommandText = "UPDATE YearSelect SET [Select] = False WHERE Year IN(" & sChangeNendoCode & ")"
                cmd.ExecuteNonQuery()

            End If

            ' Only years marked in strctMySubject but not selected in YearSelect are copied from
            ' the master.
            If Not "" = sNendoCode Then
                'マスターMDBを読み込み
                conn_Master.ConnectionString = CreateMasterDBConnStr()
                '-----------------------------------------------------------
                'データマスターのMainIndexテーブルからユーザーMDBにデータをコピー
                '-----------------------------------------------------------
                '年度指定してMasterMainindexから取得
                sNendoCode = "0" & sNendoCode
                ' Reads from the master connection, which Fill opens and closes itself. The rows
                ' are then inserted one by one through the user connection.
                sSQL = "SELECT * FROM MainIndex WHERE NendoCode IN(" & sNendoCode & ")"
                adpt_MainIndex = New OleDbDataAdapter(sSQL, conn_Master)

                adpt_MainIndex.Fill(ds, DT_MAININDEX)

                'カウントアッププログレスバー
                If bViewProgress Then
                    ' A master result with no rows gives a maximum of 0, and the loop below does
                    ' not run.
                    prog.SetMaximum = Math.Max(0, ds.Tables(DT_MAININDEX).Rows.Count - 1)
                End If

                With ds.Tables(DT_MAININDEX)
                    ' Each row becomes a single INSERT built by string concatenation. Text values
                    ' are quoted and their single quotes doubled; numeric values are written
                    ' unquoted.
                    For i = 0 To .Rows.Count - 1
                        If bViewProgress Then
                            prog.PerformStep()
                            Application.DoEvents()
                        End If

                        ' The column list fixes the order that the VALUES part below must follow,
                        ' 24 values in all. Adding or moving a column means changing both parts
                        ' together.
                        sSQL = "INSERT INTO MainIndex " & _
                                "(FileID,DaimonID,NendoCode,UnivCode,DaimonNo,DocExistCode,AnsExistCode," & _
                                "Bunrui1,Bunrui2,Bunrui3,Bunrui4,Bunrui5,Bunrui6,Bunrui7,Bunrui8," & _
                                "KaihouCode,NanidoCode,ExamText,MainMemo,ExtraMemo,UserFlag,UpdateDate,UpdateVer,CommonNo"

                        sSQL = sSQL & ")" & _
                                    "VALUES("
                        ' Builds the Bunrui1–8 part of VALUES, with leading and trailing commas.
                        ' Example: Bunrui1=5 gives ",5,". An empty Bunrui2 then gives ",5,," and
                        ' the Replace turns it into ",5,Null,", so each empty category is written
                        ' as SQL Null.
                        sInsert = Replace("," & .Rows(i).Item("Bunrui1") & ",", ",,", ",Null,", 1, -1, CompareMethod.Text)
                        sInsert = Replace(sInsert & .Rows(i).Item("Bunrui2") & ",", ",,", ",Null,", 1, -1, CompareMethod.Text)
                        sInsert = Replace(sInsert & .Rows(i).Item("Bunrui3") & ",", ",,", ",Null,", 1, -1, CompareMethod.Text)
                        sInsert = Replace(sInsert & .Rows(i).Item("Bunrui4") & ",", ",,", ",Null,", 1, -1, CompareMethod.Text)
                        sInsert = Replace(sInsert & .Rows(i).Item("Bunrui5") & ",", ",,", ",Null,", 1, -1, CompareMethod.Text)
                        sInsert = Replace(sInsert & .Rows(i).Item("Bunrui6") & ",", ",,", ",Null,", 1, -1, CompareMethod.Text)
                        sInsert = Replace(sInsert & .Rows(i).Item("Bunrui7") & ",", ",,", ",Null,", 1, -1, CompareMethod.Text)
                        sInsert = Replace(sInsert & .Rows(i).Item("Bunrui8") & ",", ",,", ",Null,", 1, -1, CompareMethod.Text)

                        ' AnsExistCode is followed directly by sInsert, because sInsert already
                        ' starts with a comma and ends with one before KaihouCode.
                        sSQL = sSQL & _
                            .Rows(i).Item("FileID") & "," & _
                            .Rows(i).Item("DaimonID") & "," & _
                            .Rows(i).Item("NendoCode") & "," & _
                            .Rows(i).Item("UnivCode") & "," & _
                            "'" & Replace("" & .Rows(i).Item("DaimonNo"), "'", "''", 1, -1, CompareMethod.Text) & "'," & _
                            .Rows(i).Item("DocExistCode") & "," & _
                            .Rows(i).Item("AnsExistCode") & _
                            sInsert & _
                            .Rows(i).Item("KaihouCode") & "," & .Rows(i).Item("NanidoCode") & ","

                        sValue = Replace("" & .Rows(i).Item("ExamText"), "'", "''", 1, -1, CompareMethod.Text)
                        ' Replace returns Nothing when its input is empty. In that case a single
                        ' space is stored instead of an empty string. The same rule applies to
                        ' MainMemo and ExtraMemo below.
                        If sValue Is Nothing Then sValue = " "
                        sSQL = sSQL & "'" & sValue & "',"

                        sValue = Replace("" & .Rows(i).Item("MainMemo"), "'", "''", 1, -1, CompareMethod.Text)
                        If sValue Is Nothing Then sValue = " "
                        sSQL = sSQL & "'" & sValue & "',"

                        sValue = Replace("" & .Rows(i).Item("ExtraMemo"), "'", "''", 1, -1, CompareMethod.Text)
                        If sValue Is Nothing Then sValue = " "
                        sSQL = sSQL & "'" & sValue & "',"

                        'User
                        sSQL = sSQL & _
                               .Rows(i).Item("UserFlag") & ","

                        ' Concatenating a DBNull with "" gives "", so an empty or null date is
                        ' written as Null. Any other date is written as a #...# date literal in
                        ' FORMAT_DATE.
                        If "" = "" & .Rows(i).Item("UpdateDate") Then
                            sSQL = sSQL & "Null,"
                        Else
                            sSQL = sSQL & "#" & Format(.Rows(i).Item("UpdateDate"), FORMAT_DATE) & "#,"
                        End If

                        ' UpdateVer is written unquoted as a number, or as Null when it is empty.
                        If "" = "" & .Rows(i).Item("UpdateVer") Then
                            sSQL = sSQL & "Null,"
                        Else
                            sSQL = sSQL & _
                                   "" & .Rows(i).Item("UpdateVer") & ","
                        End If

                        ' CommonNo is the last value, so no comma follows it. It is written as
                        ' Null or as a quoted string with its quotes doubled.
                        If "" = "" & .Rows(i).Item("CommonNo") Then
                            sSQL = sSQL & "Null"
                        Else
                            sSQL = sSQL & _
                                   "'" & Replace("" & .Rows(i).Item("CommonNo"), "'", "''", 1, -1, CompareMethod.Text) & "'"
                        End If
                        sSQL = sSQL & _
                               ")"
                        'SQL処理の実行
                        cmd.CommandText = sSQL
                        ' If one INSERT fails, the loop stops, control goes to the outer Catch,
                        ' and the rows before it stay inserted.
                        cmd.ExecuteNonQuery()
                    Next
                End With

                'カウントアッププログレスバー
                If bViewProgress Then
                    prog.Complete()
                    Application.DoEvents()
                End If

                ' Marks the re-copied years as selected, using the same "0"-prefixed list as the
                ' master query.
                cmd.CommandText = "UPDATE YearSelect SET [Select] = True WHERE Year IN(" & sNendoCode & ")"
                cmd.ExecuteNonQuery()

            End If

            ' Normal path: close the connection and then the progress form. Clearing bOpen
            ' afterwards means the Catch block will not close them a second time.
            conn.Close()
            If bViewProgress Then
                prog.Close()
                prog.Dispose()
            End If

            bOpen = False 'オブジェクトクローズ済み

        Catch ex As Exception
            'オブジェクトオープン済みであれば、オブジェクトを閉じる
            If bOpen Then
                ' Runs only if the explicit Open succeeded. An error raised earlier skips this
                ' cleanup.
                conn.Close()

                If bViewProgress Then
                    prog.Close()
                    prog.Dispose()
                End If

            End If

            ' Inside a Catch block, Err holds the number and description of the caught exception.
            MessageBox.Show("mdlCommon:CopyDB_MasterToUser：" & Err.Number & vbCrLf & Err.Description _
            , "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Looks for an update file named with nVersion, copies all its WebUpdateLog rows into the
    ''' unnumbered UpdateLog database, and then deletes the numbered file. If that file does not
    ''' exist, the sub returns without opening anything or showing progress.
    ''' </summary>
    Public Sub CopyMDB_UpdateLog(ByVal nVersion As Long, Optional ByVal bViewProgress As Boolean = True)
        Dim adpt_UpdateLog As OleDbDataAdapter
        Dim conn_Update As New OleDb.OleDbConnection
        Dim conn As New OleDb.OleDbConnection
        Dim ds As New DataSet
        Dim cmd As New OleDbCommand
        Dim bOpen As Boolean
        bOpen = False

        Dim i As Long
        Dim prog As New frmProgress

        Dim sSQL As String
        Dim sUpdateMDBFullPath, sUpdateMDBPAsswordFullPath As String
        Dim sDataDir As String

        Try

            '最新バージョンのファイルが存在するかどうか
            sDataDir = GetSeparator(strctMySubject.sDatabaseDir)

            ' IIf(False, "_P", "") always gives "", so the name depends only on nVersion. Example:
            ' nVersion 12 formats as "_v12", giving <DatabaseDir><sep>UpdateLog_v12.mdb.
            sUpdateMDBFullPath = strctMySubject.sDatabaseDir & sDataDir & "UpdateLog" & IIf(False, "_P", "") & IIf(False, "_P", "") & Format(nVersion, "_v###") & ".mdb"
            '最新バージョンのファイルが存在しないなら終了
            If "" = Dir(sUpdateMDBFullPath) Then
                ' Dir returns "" when no file matches the path, so a missing update file ends the
                ' sub quietly.
                Exit Sub
            End If

            If bViewProgress Then
                prog = New frmProgress
                prog.Show()
                prog.Refresh()
            End If

            ' The destination is the same file name without the version suffix, for example
            ' UpdateLog.mdb in the same folder.
            sUpdateMDBPAsswordFullPath = strctMySubject.sDatabaseDir & sDataDir & "UpdateLog" & IIf(False, "_P", "") & IIf(False, "_P", "") & ".mdb"

            '最終更新ログのDB接続文字列設定 '最新のバージョンのDBからコピーする
            conn_Update.ConnectionString = _
            "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sUpdateMDBFullPath & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

            conn.ConnectionString = _
            "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sUpdateMDBPAsswordFullPath & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

            '-----------------------------------------------------------
            '最新のバージョンデータマスターのWebUpdateLogからユーザーMDBにデータをコピー
            ' WebUpdateLog,Ver,Priority
            '-----------------------------------------------------------
            sSQL = "SELECT * FROM WebUpdateLog"
            ' conn_Update is never opened explicitly; Fill opens and closes it around the read.
            adpt_UpdateLog = New OleDbDataAdapter(sSQL, conn_Update)
            adpt_UpdateLog.Fill(ds, "WebUpdateLog")

            'カウントアッププログレスバー
            If bViewProgress Then
                ' With no rows this gives a maximum of 0, and the loop below does not run.
                prog.SetMaximum = Math.Max(0, ds.Tables("WebUpdateLog").Rows.Count - 1)
            End If

            conn.Open()
            bOpen = True 'オブジェクトオープン済み(エラー時にクローズ処理)

            cmd.Connection = conn

            With ds.Tables("WebUpdateLog")
                ' Each row becomes one INSERT run on the destination connection. The source file
                ' itself is only read.
                For i = 0 To .Rows.Count - 1
                    If bViewProgress Then
                        prog.PerformStep()
                        Application.DoEvents()
                    End If

                    ' No column list is given, so the nine values must follow the table's own
                    ' column order: Nendo, ID, Date, FileName, UpdDate, Text, Priority, Ver,
                    ' Release.
                    sSQL = "INSERT INTO WebUpdateLog"

                    sSQL = sSQL & _
                            " VALUES ("

                    sSQL = sSQL & _
                            .Rows(i).Item("Nendo") & ","
                    sSQL = sSQL & _
                            .Rows(i).Item("ID") & ","

                    ' Date is written with FORMAT_DATE and UpdDate with FORMAT_DATETIME, each
                    ' inside # delimiters as a date literal.
                    sSQL = sSQL & "#" & Format(.Rows(i).Item("Date"), FORMAT_DATE) & "#,"
                    sSQL = sSQL & "'" & Replace("" & .Rows(i).Item("FileName"), "'", "''", 1, -1, CompareMethod.Text) & "',"
                    sSQL = sSQL & "#" & Format(.Rows(i).Item("UpdDate"), FORMAT_DATETIME) & "#,"

                    ' Text is trimmed before its quotes are doubled, so leading and trailing
                    ' spaces are not stored.
                    sSQL = sSQL & "'" & Replace(Trim("" & .Rows(i).Item("Text")), "'", "''", 1, -1, CompareMethod.Text) & "',"

                    sSQL = sSQL & _
                        .Rows(i).Item("Priority") & ","

                    sSQL = sSQL & _
                        .Rows(i).Item("Ver") & ","

                    sSQL = sSQL & _
                        .Rows(i).Item("Release") & ")"

                    'SQL処理の実行
                    Try
                        cmd.CommandText = sSQL
                        ' A failing INSERT is swallowed, so that row is skipped and the rest are
                        ' still copied. The caller gets no sign of which rows were skipped.
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try

                Next
            End With

            'カウントアッププログレスバー
            If bViewProgress Then
                prog.Complete()
                Application.DoEvents()
            End If

            ' Closed before the Kill below, so this connection no longer holds the destination
            ' database open.
            conn.Close()

            ' Deleting the numbered file means a later call with the same nVersion finds no file
            ' and does nothing. If the deletion fails, the error is ignored.
            Try
                '一時的なmdbファイルを削除
                Kill(sUpdateMDBFullPath)

            Catch ex As Exception

            End Try

            If bViewProgress Then
                prog.Close()
                prog.Dispose()
            End If

            bOpen = False 'オブジェクトクローズ済み

        Catch ex As Exception
            'オブジェクトオープン済みであれば、オブジェクトを閉じる
            If bOpen Then
                ' Runs only if the destination connection was opened. An error during the Fill or
                ' earlier skips this cleanup.
                conn.Close()

                If bViewProgress Then
                    prog.Close()
                    prog.Dispose()
                End If

            End If

            MessageBox.Show("mdlCommon:CopyMDB_UpdateLog：" & Err.Number & vbCrLf & Err.Description _
            , "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the CommonNo of the first MainIndex row whose DaimonNo equals the argument, or "" if
    ''' no row matches, the value is null, or any error occurs. With no ORDER BY, the provider
    ''' decides which row counts as first when several match.
    ''' </summary>
    Public Function GetDaimonToCommon(ByVal sDaimonNo As String) As String
        'MainIndexのデータを取得
        Dim myConnection As OleDb.OleDbConnection
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim myDataSet As DataSet
        Dim myTable As DataTable
        Dim sSQL As String
        Dim sCommon As String

        myConnection = New OleDb.OleDbConnection
        myDataSet = New DataSet("DS_COMMONNO")

        sCommon = ""

        Try
            myConnection.ConnectionString = CreateDBConnStr()

            sSQL = "SELECT CommonNo FROM MainIndex WHERE DaimonNo = ?"
            myAdapter = New OleDbDataAdapter(sSQL, myConnection)
            ' OleDb binds ? placeholders by position, not by name. A Nothing argument is sent as
            ' "" so that the parameter always has a value.
            myAdapter.SelectCommand.Parameters.AddWithValue("@DaimonNo", If(sDaimonNo, ""))
            myAdapter.Fill(myDataSet, DT_MAININDEX)

            myTable = myDataSet.Tables(DT_MAININDEX)

            If 0 < myTable.Rows.Count Then
                Try
                    ' Concatenating with "" turns a DBNull CommonNo into "".
                    sCommon = "" & myTable.Rows(0).Item(0)
                Catch ex As Exception

                End Try
            End If

            ' Fill has already closed the connection it opened itself, so this Close has no
            ' further effect on that path.
            myConnection.Close()
        Catch ex As Exception

        End Try

        Return sCommon

    End Function

End Module
