Imports System.Reflection
Imports System.Windows.Forms
Imports DataGridExLib

' The main window's search, tree, result grid, preview and edit jobs, each driven
' through its own handlers on a database with questions (the form is made but not shown).
Public Class MainFormTests
    Inherits MainWindowTest
    ''' <summary>
    ''' Database folder made by the constructor; Scalar and the tests' direct SQL read and write
    ''' files in it.
    ''' </summary>
    Private ReadOnly sDir As String

    Public Sub New()
        ' Both index databases get the same questions and search rows, so a save can be checked in
        ' either; years 2011 and 2012 are selected before the window is opened.
        sDir = TestData.NewDatabase()
        For Each sName As String In {"IndexTbl_P.mdb", "IndexTbl_P_Master.mdb"}
            TestData.AddQuestions(IO.Path.Combine(sDir, sName))
            TestDataSearch.AddSearchRows(IO.Path.Combine(sDir, sName))
        Next
        TestData.SelectYears(2011, 2012)
        strctMySubject.sZenbunKensakuPreView = "normal"
        ' The preview test writes its question text file under this Data12 folder.
        strctMySubject.sDataDir(12) = IO.Path.Combine(sDir, "Data12")
        OpenMainWindow("SetKeitouWord", "SetGyouWord", "SetChiikiWord")
    End Sub

    Private Function Tree() As String
        ' The search tree's path as text, e.g. ">12年>国立"; empty when no condition is applied.
        Return CStr(Run("GetSearchTreeJK"))
    End Function

    Private Function Scalar(ByVal sFile As String, ByVal sSql As String) As Object
        ' Returns the first column of the first row; SQLite counts come back as Long, hence 4L and
        ' 20L in the asserts.
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(sDir, sFile))
            c.Open()
            Using cmd As New Mono.Data.Sqlite.SqliteCommand(sSql, c)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ' The basic tab narrows step by step; each step adds its node. No year ticked does nothing.
    <Fact>
    Public Sub ConditionSearchBasicTabNarrowsAndAddsNodes()
        ' With no year ticked the exec leaves all six questions and adds no node.
        Press("btnJKNendoExec_Click")
        Assert.Equal(6, Codes().Length)
        Assert.Equal("", Tree())
        Ctl("chkJKNendo2012").Checked = True
        Press("btnJKNendoExec_Click")
        ' Ticking 2012 keeps four of the six questions.
        Assert.Equal({"N001P01", "N001P02", "N001P03", "N003P01"}, Codes())
        Ctl("chkJKKousyuKokuritu").Checked = True
        Press("btnJKKousyuExec_Click")
        Assert.Equal({"N001P01", "N001P02", "N001P03"}, Codes())
        Press("btnJKHensyuAri_Click")
        Assert.Equal({"N001P01", "N001P02"}, Codes())
        Press("btnJKKaitouNasi_Click")
        Assert.Equal({"N001P02"}, Codes())
        Press("btnJKMemoNasi_Click")
        Assert.Equal({"N001P02"}, Codes())
        ' Each press adds its node in order, even メモなし, which left the result unchanged.
        Assert.Equal(">12年>国立>編集あり>解答なし>メモなし", Tree())
        Press("btnJKNendoAllOff_Click")
        Assert.False(Ctl("chkJKNendo2012").Checked)
    End Sub

    ' The detail tabs, each from a cleared search; 大/中/小 lists cascade; NOT inverts.
    <Fact>
    Public Sub ConditionSearchDetailTabs()
        Dim lboxDai As ListBox = Ctl("lboxJKDaibunrui")
        ' Choosing 力学 fills the middle list with 運動 only, and choosing that fills the small list
        ' with 等加速度.
        lboxDai.SelectedIndex = lboxDai.Items.IndexOf("力学")
        Dim lboxChu As ListBox = Ctl("lboxJKCyubunrui")
        Assert.Equal({"運動"}, lboxChu.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray())
        lboxChu.SelectedIndex = 0
        Dim lboxSyo As ListBox = Ctl("lboxJKSyoubunrui")
        Assert.Equal({"等加速度"}, lboxSyo.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray())
        Press("btnJKMondaiNaiyou_Click")
        ' With only 力学 chosen three rows match; adding the middle and small choices after a clear
        ' narrows this to two.
        Assert.Equal({"N001P01", "N001P03", "N003P01"}, Codes())
        Press("btnClearJoken_Click")
        lboxDai.SelectedIndex = lboxDai.Items.IndexOf("力学")
        lboxChu.SelectedIndex = 0
        lboxSyo.SelectedIndex = 0
        Press("btnJKMondaiNaiyou_Click")
        Assert.Equal({"N001P01", "N003P01"}, Codes())
        Press("btnClearJoken_Click")
        lboxDai.SelectedIndex = lboxDai.Items.IndexOf("力学")
        ' With NOT ticked, the same 力学 choice keeps only rows outside it.
        Ctl("chkJKMondaiNaiyouNot").Checked = True
        Press("btnJKMondaiNaiyou_Click")
        Assert.Equal({"N001P02", "M002P02"}, Codes())

        Dim checks As New Dictionary(Of String, String()) From {
            {"Nanido", {"N001P02", "M002P01"}},
            {"Kana", {"M002P01", "M002P02", "N003P01"}}, {"Keitou", {"M002P01", "M002P02", "N003P01"}},
            {"Chiiki", {"N001P01", "N001P02", "N001P03"}}, {"Mar", {"N003P01"}},
            {"B", {"N003P01"}}}
        ' Each check starts from a cleared search, so its expected codes depend on its one
        ' condition alone.
        For Each kv In checks
            Press("btnClearJoken_Click")
            Select Case kv.Key
                Case "Nanido" : Ctl("lboxJKNanido").SelectedIndex = 2 : Press("btnJKNanido_Click")
                Case "Kaitou" : Ctl("lboxJKKaitou").SelectedIndex = 1 : Press("btnJKKaitou_Click")
                Case "Kana" : Ctl("cmbJKKanaGyou").SelectedItem = "な行" : Press("btnJKDaigaku_Click")
                Case "Keitou" : Ctl("cmbJKKeitou").SelectedItem = "工学系" : Press("btnJKGakubu_Click")
                ' The region is chosen before the prefecture.
                Case "Chiiki" : Ctl("cmbJKchiiki").SelectedItem = "関東" : Ctl("cmbJKTodoufuken").SelectedItem = "東京" : Press("btnTiiki_Click")
                Case "Mar" : Press("btnJKMar_Click")
                Case "Kouki" : Press("btnJKKouki_Click")
                Case "B" : Press("btnJK_B_Click")
            End Select
            Assert.Equal(kv.Value, Codes())
        Next
    End Sub

    ' Free word in the four scopes; the keyword list is kept in KeyIndex (added, date renewed,
    ' oldest deleted past 20); an empty word searches nothing.
    <Fact>
    Public Sub FreeWordSearchAndKeywordList()
        Dim cbo As ComboBox = Ctl("cboFreeWord")
        ' Each case is the scope radio button, the word typed and the codes expected.
        Dim cases As New List(Of Tuple(Of String, String, String())) From {
            Tuple.Create("rdoMondai", "100%", {"N001P03"}),
            Tuple.Create("rdoDaigaku", "電気", {"N003P01"}),
            Tuple.Create("rdoMemo", "備考", {"N001P01", "N003P01"}),
            Tuple.Create("rdoBunrui", "等加速", {"N001P01", "N003P01"})}
        For Each c In cases
            Press("btnClearJoken_Click")
            Ctl(c.Item1).Checked = True
            cbo.Text = c.Item2
            Press("btnGo_Click")
            Assert.Equal(c.Item3, Codes())
        Next
        ' Four distinct words searched leave four KeyIndex rows.
        Assert.Equal(4L, Scalar("IndexTbl_P.mdb", "SELECT COUNT(*) FROM KeyIndex"))
        ' Making 100% the oldest word and searching it again adds no row, and it comes back first
        ' in the list, so its date was renewed.
        TestData.Exec(IO.Path.Combine(sDir, "IndexTbl_P.mdb"), "UPDATE KeyIndex SET KeyDate='2001/01/01 09:00:00' WHERE KeyWord='100%'")
        Press("btnClearJoken_Click")
        Ctl("rdoMondai").Checked = True
        cbo.Text = "100%"
        Press("btnGo_Click")
        Assert.Equal(4L, Scalar("IndexTbl_P.mdb", "SELECT COUNT(*) FROM KeyIndex"))
        Assert.Equal("100%", cbo.Items(0))
        ' Eighteen old words make 4 + 18 = 22 rows; searching the new word 電場 adds one (23), and
        ' trimming the oldest brings the count to 20 while keeping 電場.
        Dim sValues As String = String.Join(",", Enumerable.Range(100, 18).Select(Function(i) "(" & i & ",'w" & i & "','2000/01/01 10:00:00')"))
        TestData.Exec(IO.Path.Combine(sDir, "IndexTbl_P.mdb"), "INSERT INTO KeyIndex VALUES " & sValues)
        Press("btnClearJoken_Click")
        cbo.Text = "電場"
        Press("btnGo_Click")
        Assert.Equal({"N003P01"}, Codes())
        Assert.Equal(20L, Scalar("IndexTbl_P.mdb", "SELECT COUNT(*) FROM KeyIndex"))
        Assert.Equal(1L, Scalar("IndexTbl_P.mdb", "SELECT COUNT(*) FROM KeyIndex WHERE KeyWord='電場'"))
        ' A lone double quote is searched for as it is, not taken for an empty quoted phrase.
        cbo.Text = """"
        Dim texts As New List(Of String)
        ' AnswerBoxes presses OK on each box and records it as "title|text"; one error box saying
        ' nothing matched is expected.
        AnswerBoxes(Sub() Press("btnGo_Click"), DialogResult.OK, texts)
        Assert.Equal({"エラー|該当するデータが１件もありません。"}, texts)
        Press("btnClearJoken_Click")
        ' Blanks alone count as an empty word: all six rows remain and no node is added.
        cbo.Text = "  "
        Press("btnGo_Click")
        Assert.Equal(6, Codes().Length)
        Assert.Equal("", Tree())
    End Sub

    ' Back, forward, picking an earlier node and clearing go through the SQL history.
    <Fact>
    Public Sub SearchTreeBackForwardPickAndClear()
        ' 2012, then 編集あり, then 解答あり narrows the result to N001P01.
        Ctl("chkJKNendo2012").Checked = True
        Press("btnJKNendoExec_Click")
        Press("btnJKHensyuAri_Click")
        Press("btnJKKaitouAri_Click")
        Assert.Equal({"N001P01"}, Codes())
        ' Back restores the previous result and drops the last node.
        Press("btnJKBack_Click")
        Assert.Equal({"N001P01", "N001P02", "N003P01"}, Codes())
        Assert.Equal(">12年>編集あり", Tree())
        Press("btnJKForward_Click")
        Assert.Equal({"N001P01"}, Codes())
        ' Picking the first node returns to the 2012-only result; the WHERE text must end with
        ' that year condition alone, and a later press narrows from there.
        Run("GetSearchTreeItem", 1)
        Assert.Equal(4, Codes().Length)
        Assert.EndsWith("MainIndex.NendoCode IN(2012)", pb_sSQLstringWhere.Trim())
        Press("btnJKMemoAri_Click")
        Assert.Equal({"N001P01", "N001P03"}, Codes())
        Press("btnClearJoken_Click")
        ' Clearing returns all six rows and an empty tree.
        Assert.Equal(6, Codes().Length)
        Assert.Equal("", Tree())
    End Sub

    ' Check all / none and the result CSV (columns as in its header line).
    <Fact>
    Public Sub ResultCheckAllAndCsvExport()
        ' With a Data11 folder set, 2011 rows can be checked too; clearing it later leaves only
        ' the 2012 rows checkable.
        strctMySubject.sDataDir(11) = IO.Path.Combine(sDir, "Data11")
        Press("btnAllChecked_Click")
        ' The grid shows a table of a DataSet selected by DataMember; its ﾁｪｯｸ column holds the
        ' check state.
        Dim dt As DataTable = CType(Grid().DataSource, DataSet).Tables(Grid().DataMember)
        Assert.All(dt.Rows.Cast(Of DataRow)(), Sub(r) Assert.True(CBool(r("ﾁｪｯｸ"))))
        Press("btnAllUnChecked_Click")
        Assert.All(dt.Rows.Cast(Of DataRow)(), Sub(r) Assert.False(CBool(r("ﾁｪｯｸ"))))
        Dim sCsv As String = IO.Path.Combine(sDir, "result.csv")
        ' ExportResult returns an empty string on success; the file holds a header line plus the
        ' six rows, each with 21 quoted fields, the last one empty here.
        Assert.Equal("", Run("ExportResult", sCsv))
        Dim lines() As String = IO.File.ReadAllLines(sCsv)
        Assert.Equal(7, lines.Length)
        Dim cols() As String = lines(1).Split(","c)
        Assert.Equal(21, cols.Length)
        Assert.Equal({"""2012""", """2/25""", """1""", """"""}, {cols(2), cols(7), cols(8), cols(20)})

        ' Sorted by year, only the rows of a year with data are checked.
        strctMySubject.sDataDir(11) = ""
        ' Sorting first shows the check-all still matches rows by their year after reordering.
        Sorted("年度")
        Press("btnAllChecked_Click")
        Assert.All(dt.Rows.Cast(Of DataRow)(), Sub(r) Assert.Equal(CInt(r("年度")) = 2012, CBool(r("ﾁｪｯｸ"))))

        ' Nothing found at start: the error is shown and the window stays usable.
        TestData.SelectYears()
        OpenMainWindow()
        Dim texts As New List(Of String)
        AnswerBoxes(Sub() Press("btnAllChecked_Click"), DialogResult.OK, texts)
        Assert.Single(texts)
        Assert.True(Ctl("btnGo").Enabled)
        Assert.True(Ctl("MenuFile").Enabled)
    End Sub

    ' Sorts the result grid's view by a column, as a click on its header does.
    Private Sub Sorted(ByVal sColumn As String)
        ' Sets Sort on the DataView behind the grid's CurrencyManager, the same view a header
        ' click sorts.
        CType(CType(Grid().BindingContext(Grid().DataSource, Grid().DataMember), CurrencyManager).List, DataView).Sort = sColumn
    End Sub

    ' The preview of the current row, highlighted free word, and memo/notes/text saved
    ' into both databases on focus loss (also from the tray) and on close.
    <Fact>
    Public Sub PreviewAndEditingSaveIntoBothDatabases()
        ' A text file for N001P01 makes the text button enabled; there is no PDF, so that button
        ' stays disabled.
        IO.Directory.CreateDirectory(IO.Path.Combine(sDir, "Data12", "TXT", "N001"))
        IO.File.WriteAllText(IO.Path.Combine(sDir, "Data12", "TXT", "N001", "N001P01.TXT"), "x")
        Ctl("rdoMondai").Checked = True
        Ctl("cboFreeWord").Text = "投げ"
        Press("btnGo_Click")
        Run("ShowCurrentPreview", Grid(), False)
        Assert.Equal("N001P01 東都大学", Ctl("txtPreTitle").Text)
        Assert.Equal("小球を投げ上げる。", Ctl("rtxtKaniHyouji").Text)
        Assert.Equal("投げ", Ctl("rtxtKaniHyouji").Keyword)
        Dim marked As New List(Of Integer)
        ' In 小球を投げ上げる。 the characters at 3 and 4 are 投げ, the free word, so only they are red.
        For i As Integer = 0 To 8
            Ctl("rtxtKaniHyouji").Select(i, 1)
            If Ctl("rtxtKaniHyouji").SelectionColor = Drawing.Color.Red Then marked.Add(i)
        Next
        Assert.Equal({3, 4}, marked)
        Assert.Equal("定番", Ctl("txtMemo").Text)
        Assert.Equal("備考A", Ctl("txtBikou").Text)
        Assert.True(Ctl("btnDispText").Enabled)
        Assert.False(Ctl("btnDispPDF").Enabled)

        ' Each field is unlocked with its lock button, edited, then saved on focus loss into both
        ' databases.
        Press("btnLockMemo_Click")
        Ctl("txtMemo").Text = "新メモ"
        Press("txtMemo_LostFocus")
        Press("btnLockBikou_Click")
        Ctl("txtBikou").Text = "新備考"
        Press("txtBikou_LostFocus")
        For Each sFile As String In {"IndexTbl_P.mdb", "IndexTbl_P_Master.mdb"}
            Assert.Equal("新メモ", Scalar(sFile, "SELECT MainMemo FROM MainIndex WHERE DaimonNo='N001P01'"))
            Assert.Equal("新備考", Scalar(sFile, "SELECT ExtraMemo FROM MainIndex WHERE DaimonNo='N001P01'"))
        Next
        ' Column 21 of the result grid holds the main memo.
        Assert.Equal("新メモ", Grid().Item(0, 21))

        ' The same row in the tray: a memo saved there reaches both grids.
        Run("SetTestTrayFromResult", 0)
        Run("ShowCurrentPreview", Grid("dgWel"), False)
        Ctl("txtMemo").Text = "トレイで"
        GetType(frmMain).GetField("pv_iActiveGrid", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, 1)
        Press("txtMemo_LostFocus")
        Assert.Equal("トレイで", Grid("dgWel").Item(0, 21))
        Assert.Equal("トレイで", Grid().Item(0, 21))
        ' Column 20 of the tray row is expected to stay 記述.
        Assert.Equal("記述", Grid("dgWel").Item(0, 20))

        ' The lock button is pressed only while the text is read-only, so the new text can be
        ' written.
        If Ctl("rtxtKaniHyouji").ReadOnly Then Press("btnLockKaniHyouji_Click")
        Ctl("rtxtKaniHyouji").Text = "書き換えた本文"
        Press("rtxtKaniHyouji_LostFocus")
        ' The edited question text is saved into the master's ExamText column.
        Assert.Equal("書き換えた本文", Scalar("IndexTbl_P_Master.mdb", "SELECT ExamText FROM MainIndex WHERE DaimonNo='N001P01'"))

        ' In a sorted result the memo goes to the row that was edited.
        Press("btnClearJoken_Click")
        ' Sorted by code descending, the top row is N003P01 (column 22); the memo must reach that
        ' question, not whatever row the unsorted table holds first.
        Sorted("問題ｺｰﾄﾞ DESC")
        Grid().CurrentCell = New DataGridCell(0, 0)
        ' grdResultActive makes the preview follow the newly set current cell before the memo is
        ' typed.
        Run("grdResultActive")
        Ctl("txtMemo").Text = "並べ替え後"
        Press("txtMemo_LostFocus")
        Assert.Equal("N003P01", Grid().Item(0, 22))
        Assert.Equal("並べ替え後", Grid().Item(0, 21))
        Assert.Equal("並べ替え後", Scalar("IndexTbl_P.mdb", "SELECT MainMemo FROM MainIndex WHERE DaimonNo='N003P01'"))
    End Sub

End Class
