Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Test data: an installed copy's database files made from the shipped schema, with a few
' questions of two years (the product's own rows can't be had).
Public Module TestData
    Public Function SchemaFile() As String
        Dim s As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Schema.sql")
        If IO.File.Exists(s) Then Return s
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../src/Schema.sql")
    End Function

    ' Makes IndexTbl_P.mdb, IndexTbl_P_Master.mdb and UpdateLog.mdb in a new folder and points
    ' the program at them; returns the folder.
    Public Function NewDatabase() As String
        Dim sDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "xamtest-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(sDir)
        For Each sName As String In {"IndexTbl_P", "IndexTbl_P_Master", "UpdateLog"}
            Exec(IO.Path.Combine(sDir, sName & ".mdb"), IO.File.ReadAllText(SchemaFile()), True)
        Next
        strctMySubject.sDatabaseDir = sDir
        pb_sIndexFilePath = IO.Path.Combine(sDir, "IndexTbl_P.mdb")
        If strctMySubject.sDataDir Is Nothing Then ReDim strctMySubject.sDataDir(12)
        Return sDir
    End Function

    Public Sub Exec(ByVal sFile As String, ByVal sSql As String, Optional ByVal bCreate As Boolean = False)
        Using c As New SqliteConnection("Data Source=" & sFile & If(bCreate, "", ";FailIfMissing=True"))
            c.Open()
            Using cmd As New SqliteCommand(sSql, c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ' Lookup rows and five questions: 2012 (N…) and 2011 (M…), two universities, categories
    ' 大 1000 / 中 1100 / 小 1110 and 2000, difficulties, answer methods, memos.
    Public Sub AddQuestions(ByVal sFile As String)
        Exec(sFile, "
INSERT INTO KousyuIndex VALUES (1,'私立'),(2,'国立');
INSERT INTO PrefIndex VALUES (13,'東京','関東'),(27,'大阪','近畿');
INSERT INTO UnivIndex VALUES (101,'東都大学',2,101,13),(202,'浪速大学',1,202,27);
INSERT INTO BunruiIndex VALUES (1000,'力学','力学',3,1000,0),(1100,'運動','運動',2,1000,1100),(1110,'等加速度','等加速度',1,1000,1100),(2000,'電磁気','電磁気',3,2000,0);
INSERT INTO NanidoIndex VALUES (1,'易'),(2,'標準'),(3,'難');
INSERT INTO KaihouIndex VALUES (1,'記述'),(2,'マーク');
INSERT INTO FileIndex VALUES (1,'N001P0','理学部','2/25','前期日程','@101'),(2,'M002P0','工学部','1/20','一般','@203');
INSERT INTO MainIndex (FileID,DaimonID,NendoCode,UnivCode,DaimonNo,DocExistCode,AnsExistCode,Bunrui1,Bunrui2,KaihouCode,NanidoCode,ExamText,MainMemo,ExtraMemo) VALUES
 (1,1,2012,101,'N001P01',1,1,1110,NULL,1,1,'小球を投げ上げる。','定番','備考A'),
 (1,2,2012,101,'N001P02',1,0,2000,NULL,2,2,'コイルに電流を流す。','',''),
 (1,3,2012,101,'N001P03',0,0,1100,2000,1,3,'100% の効率','要確認',''),
 (2,1,2011,202,'M002P01',1,1,1000,NULL,2,2,'斜面上の物体。','',''),
 (2,2,2011,202,'M002P02',1,1,2000,NULL,1,1,'磁場中の荷電粒子。','','');")
    End Sub

    ' Selects exactly the given years for the search.
    Public Sub SelectYears(ByVal ParamArray years() As Integer)
        With strctMySubject
            .b2000 = False : .b2001 = False : .b2002 = False : .b2003 = False : .b2004 = False
            .b2005 = False : .b2006 = False : .b2007 = False : .b2008 = False : .b2009 = False
            .b2010 = Array.IndexOf(years, 2010) >= 0
            .b2011 = Array.IndexOf(years, 2011) >= 0
            .b2012 = Array.IndexOf(years, 2012) >= 0
        End With
    End Sub
End Module

' Rows for the search conditions that AddQuestions does not reach: faculty lines (系統/分野),
' kana rows, a third 2012 question of 浪速大学 (後期, B方式, March), school types センター/公立.
Public Module TestDataSearch
    Public Sub AddSearchRows(ByVal sFile As String)
        TestData.Exec(sFile, "
INSERT INTO KousyuIndex VALUES (0,'センター'),(3,'公立');
INSERT INTO KeitouIndex VALUES (100,'理学系','理学系'),(101,'理学系','物理学科'),(200,'工学系','工学系'),(203,'工学系','電気工学科');
INSERT INTO AiueoIndex VALUES (11,'あ','あ行'),(31,'と','た行'),(41,'な','な行');
UPDATE UnivIndex SET AiueoCode=31 WHERE UnivCode=101;
UPDATE UnivIndex SET AiueoCode=41 WHERE UnivCode=202;
INSERT INTO FileIndex VALUES (3,'N003P0','工学部電気工学科(B方式)','3/12','後期日程','@203');
INSERT INTO MainIndex (FileID,DaimonID,NendoCode,UnivCode,DaimonNo,DocExistCode,AnsExistCode,Bunrui1,Bunrui2,KaihouCode,NanidoCode,ExamText,MainMemo,ExtraMemo) VALUES
 (3,1,2012,202,'N003P01',1,0,1110,NULL,2,3,'電場中の荷電粒子の運動。','','備考C');
UPDATE MainIndex SET UserFlag=0 WHERE UserFlag IS NULL;")
    End Sub
End Module

' Answers the message boxes that the code always shows: while the action runs, a timer gives
' each box the result and keeps its title (and, in texts, "title|text").
Public Module TestDataBoxes
    Public Function AnswerBoxes(ByVal act As Action, ByVal result As Windows.Forms.DialogResult, Optional ByVal texts As List(Of String) = Nothing) As List(Of String)
        Dim titles As New List(Of String)
        Dim t As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       Dim fi As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                       titles.Add(f.Text)
                                       If texts IsNot Nothing Then texts.Add(f.Text & "|" & If(fi Is Nothing, "", CStr(fi.GetValue(f))))
                                       f.DialogResult = result : Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Dispose()
        End Try
        Return titles
    End Function
End Module

' Runs code that shows a message box and closes it: "title|text" of the last box, or Nothing.
Public Module MessageBoxes
    Public Function Answer(ByVal a As Action) As String
        Dim texts As New List(Of String)
        AnswerBoxes(a, Windows.Forms.DialogResult.Cancel, texts)
        Return texts.LastOrDefault()
    End Function
End Module
