Imports System.Reflection
Imports Mono.Data.Sqlite
Imports DataGridExLib

' Data carried over at start (master → user, update log, old database → new one).
Public Class CarryOverTests
    ''' <summary>
    ''' Folder returned by TestData.NewDatabase when the instance is made; every database file the
    ''' tests open or check is resolved inside it by Db.
    ''' </summary>
    Private ReadOnly sDir As String = TestData.NewDatabase()

    Private Function Db(ByVal sName As String) As String
        Return IO.Path.Combine(sDir, sName)
    End Function

    ''' <summary>
    ''' Reads every row of a query into one "a|b|c" string per row, so a whole table can be compared
    ''' with a single Assert.Equal; FailIfMissing makes the open fail instead of creating an empty
    ''' database when the file is absent.
    ''' </summary>
    Private Function Rows(ByVal sFile As String, ByVal sSql As String) As String()
        Dim l As New List(Of String)
        Using c As New SqliteConnection("Data Source=" & sFile & ";FailIfMissing=True")
            c.Open()
            Using r As SqliteDataReader = New SqliteCommand(sSql, c).ExecuteReader()
                While r.Read()
                    Dim v(r.FieldCount - 1) As String
                    For i As Integer = 0 To r.FieldCount - 1
                        ' A database NULL becomes the text NULL so it can be told apart from an
                        ' empty string; the invariant culture keeps numbers locale-independent,
                        ' e.g. the REAL 2.0 in the update log comes out as "2".
                        v(i) = If(r.IsDBNull(i), "NULL", Convert.ToString(r.GetValue(i), Globalization.CultureInfo.InvariantCulture))
                    Next
                    l.Add(String.Join("|", v))
                End While
            End Using
        End Using
        Return l.ToArray()
    End Function

    <Fact>
    Public Sub MasterRowsOfNewlySelectedYearsAreCopiedAndDroppedYearsRemoved()
        ' The user database holds 2011 (selected before); the master holds 2011 and 2012.
        TestData.AddQuestions(Db("IndexTbl_P_Master.mdb"))
        ' Puts an update date, version and common number on one master row, so the expected user
        ' rows can show these fields carried across for N001P01.
        TestData.Exec(Db("IndexTbl_P_Master.mdb"), "UPDATE MainIndex SET UserFlag=0; UPDATE MainIndex SET UpdateDate='2012/04/01', UpdateVer=2, CommonNo='C1' WHERE DaimonNo='N001P01'")
        TestData.AddQuestions(Db("IndexTbl_P.mdb"))
        ' The user database loses its 2012 rows and records only 2011 as selected;
        ' SelectYears(2012) then makes 2012 the only chosen year, so the copy must add 2012 and
        ' drop 2011.
        TestData.Exec(Db("IndexTbl_P.mdb"), "DELETE FROM MainIndex WHERE NendoCode=2012; INSERT INTO YearSelect VALUES (2012,0),(2011,1),(2010,0)")
        TestData.SelectYears(2012)

        CopyMDB_MasterToUser(False)

        ' Only the N001 questions are expected afterwards, so rows of the year no longer selected
        ' are gone, and the master's update fields appear on N001P01 only.
        Assert.Equal({"N001P01|1110|NULL|定番|2012/04/01|2|C1", "N001P02|2000|NULL| |NULL|NULL|NULL", "N001P03|1100|2000|要確認|NULL|NULL|NULL"},
                     Rows(Db("IndexTbl_P.mdb"), "SELECT DaimonNo,Bunrui1,Bunrui2,MainMemo,UpdateDate,UpdateVer,CommonNo FROM MainIndex ORDER BY DaimonNo"))
        ' Select is bracketed because it is an SQL keyword; the flags must now mark 2012 alone.
        Assert.Equal({"2012|True", "2011|False", "2010|False"}, Rows(Db("IndexTbl_P.mdb"), "SELECT Year,[Select] FROM YearSelect ORDER BY Year DESC"))
        Dim grid As New clsDataGridEx
        InitSQL()
        ' After InitSQL rebuilds the search, the main query must see exactly the three copied
        ' rows.
        Assert.Equal(3, GetRecords(grid))
    End Sub

    <Fact>
    Public Sub UpdateLogRowsMoveIntoUpdateLogAndTheVersionedFileGoes()
        ' Versioned log database; the carry-over must move its rows into UpdateLog.mdb and delete
        ' this file.
        Dim sV200 As String = Db("UpdateLog_v200.mdb")
        ' Creates the tables from the schema file's SQL in the versioned database before rows are
        ' inserted.
        TestData.Exec(sV200, IO.File.ReadAllText(TestData.SchemaFile()), True)
        ' The second row has no text, which the product's log may hold.
        TestData.Exec(sV200, "INSERT INTO WebUpdateLog VALUES (2012,1,'2012/05/01','N001P01.DOC','2012/05/01 10:20:30',' 修正 ',1,2.0,1),(2012,2,'2012/05/02','N001P02.DOC','2012/05/02 11:00:00',NULL,0,2.0,1)")

        CopyMDB_UpdateLog(200, False)

        ' The expected rows show the text ' 修正 ' stored trimmed as 修正, the NULL text arriving as
        ' an empty string, and the REAL 2.0 read back as 2.
        Assert.Equal({"2012|1|2012/05/01|N001P01.DOC|2012/05/01 10:20:30|修正|1|2|1", "2012|2|2012/05/02|N001P02.DOC|2012/05/02 11:00:00||0|2|1"},
                     Rows(Db("UpdateLog.mdb"), "SELECT * FROM WebUpdateLog ORDER BY ID"))
        Assert.False(IO.File.Exists(sV200))
    End Sub

    ' UpdateNewDB ends with a completion message box: a timer closes it and keeps its title.
    Private Function RunUpdateNewDB() As String
        Using frm As New frmSucceedDB
            ' UpdateNewDB is private, so it is invoked by reflection inside MessageBoxes.Answer;
            ' the text Answer returns is split on "|" and the part before the first bar is kept,
            ' while Nothing means no box appeared.
            Dim s As String = MessageBoxes.Answer(Sub() GetType(frmSucceedDB).GetMethod("UpdateNewDB", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing))
            Return If(s Is Nothing, Nothing, s.Split("|"c)(0))
        End Using
    End Function

    <Fact>
    Public Sub OldKeywordsHistoryAndMemosGoIntoTheNewIndexAndMaster()
        ' Old index: the current IndexTbl_P.mdb; new index: IndexTbl_P_v201.mdb beside it.
        Dim sOld As String = Db("IndexTbl_P.mdb")
        ' UpdateNewDB takes its old and new index paths and the old program name from these
        ' globals, so they must be set before it runs.
        pb_sOldIndexFilePath = sOld : pb_sOldProgramName = "Xam2011"
        pb_sNewIndexFilePath = Db("IndexTbl_P_v201.mdb")
        TestData.Exec(pb_sNewIndexFilePath, IO.File.ReadAllText(TestData.SchemaFile()), True)
        TestData.AddQuestions(sOld)
        TestData.AddQuestions(Db("IndexTbl_P_Master.mdb"))
        ' Blanking the master's memos ensures any memo found there afterwards came from the old
        ' index.
        TestData.Exec(Db("IndexTbl_P_Master.mdb"), "UPDATE MainIndex SET MainMemo='',ExtraMemo=''")
        ' O''Brien is the SQL escape for one apostrophe; the copy must keep it as O'Brien in the
        ' new index.
        TestData.Exec(sOld, "INSERT INTO KeyIndex VALUES (1,'運動量','2012/01/02 03:04:05'),(2,'O''Brien','2012/02/03 04:05:06');
INSERT INTO TestLogIndex VALUES (1,1,'2012/03/04 05:06:07','N001P0','2012','東都大学','前期','理学部','1','力学','メモ','N001P01','国立','東京','C9','一学期')")

        Assert.Equal("メッセージ", RunUpdateNewDB())

        Assert.Equal({"1|運動量|2012/01/02 03:04:05", "2|O'Brien|2012/02/03 04:05:06"}, Rows(pb_sNewIndexFilePath, "SELECT * FROM KeyIndex ORDER BY KeyID"))
        ' The old log row's C9 value is expected empty in the new index, while every other field
        ' carries over unchanged.
        Assert.Equal({"1|1|2012/03/04 05:06:07|N001P0|2012|東都大学|前期|理学部|1|力学|メモ|N001P01|国立|東京||一学期"}, Rows(pb_sNewIndexFilePath, "SELECT * FROM TestLogIndex"))
        ' The N001 memos come back from the old index into the master, including the single-space
        ' ExtraMemo on N001P03; the M002 rows keep the blanks set above.
        Assert.Equal({"N001P01|定番|備考A", "N001P02||", "N001P03|要確認| ", "M002P01||", "M002P02||"},
                     Rows(Db("IndexTbl_P_Master.mdb"), "SELECT DaimonNo,MainMemo,ExtraMemo FROM MainIndex ORDER BY NendoCode DESC,DaimonNo"))
    End Sub
End Class
