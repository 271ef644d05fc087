Imports System.IO
Imports System.Reflection
Imports DataGridExLib

' Opening a question's files from the main window (DispWpFile → DispWpFileWithLine →
' DispWpFile_A/_B/_C, DispFile, DispTxtFile) on question files of the three eras; the word-processor
' stand-ins write each shown document to XAM_WP_OUT.
Public Class WordProcessorTests
    Private ReadOnly sDir As String = TestData.NewDatabase()
    Private ReadOnly sOut As String = Path.Combine(sDir, "out")
    Private ReadOnly f As frmMain

    Public Sub New()
        Dim sDb As String = Path.Combine(sDir, "IndexTbl_P.mdb")
        TestData.AddQuestions(sDb)
        ' 2008: one file per question holding 【問題】 and 【解答】; 2003: one file for the exam.
        TestData.Exec(sDb, "
INSERT INTO FileIndex VALUES (4,'J004P0','文学部','2/10','前期日程','@101'),(5,'D005P0','法学部','2/12','前期日程','@101');
INSERT INTO MainIndex (FileID,DaimonID,NendoCode,UnivCode,DaimonNo,DocExistCode,AnsExistCode,Bunrui1,KaihouCode,NanidoCode,ExamText) VALUES
 (4,1,2008,101,'J004P01',1,1,1110,1,1,'J1'),(5,1,2003,101,'D005P01',1,1,1110,1,1,'D1'),(5,2,2003,101,'D005P02',1,1,2000,1,1,'D2');")
        TestData.SelectYears(2012)
        strctMySubject.b2008 = True : strctMySubject.b2003 = True
        strctMySubject.sInitTempDir = Path.Combine(sDir, "Template")
        For Each e As String() In {({"Word", ".DOC", ".dot"}), ({"Ichitaro", ".JTD", ".jtt"})}
            Put("Template\" & e(0) & "\B5縦-無地" & e(2), "")
            Put("Data12\" & e(0) & "\N001\N001P01" & e(1), "【問題】|問N1|||")
            Put("Data12\" & e(0) & "\N001\N001P01a" & e(1), "【解答】|答N1|||")
            Put("Data12\" & e(0) & "\N001\N001P02" & e(1), "【問題】|問N2|||")
            Put("Data08\" & e(0) & "\J004\J004P01" & e(1), "【問題】|問J1||【解答】|答J1|||")
            Put("Data03\" & e(0) & "\D005\D005P0" & e(1), "【１】|問D1||【２】|問D2||【解答１】|答D1||【解答２】|答D2|||")
        Next
        strctMySubject.sDataDir(12) = Path.Combine(sDir, "Data12")
        strctMySubject.sDataDir(8) = Path.Combine(sDir, "Data08")
        strctMySubject.sDataDir(3) = Path.Combine(sDir, "Data03")
        strctMySubject.sZenbunKensakuPreView = "normal" : strctMySubject.sInitWpApp = "Word"
        Environment.SetEnvironmentVariable("XAM_WP_OUT", sOut)
        f = New frmMain
        Run("Set_Kaitou_Exist_String")
        Dim h As IntPtr = Grid().Handle
        Run("SetDataGrid1")
        InitSQL()
        GetRecords(Grid())
    End Sub

    ' An empty line comes before each marker and two end each file: Ichitaro's copy (and Word's
    ' before 【解答１】) leaves out the line just above its end, and a file's last line break ends it.
    Private Sub Put(ByVal sFile As String, ByVal sText As String)
        Dim s As String = Path.Combine(sDir, sFile.Replace("\", "/"))
        Directory.CreateDirectory(Path.GetDirectoryName(s))
        File.WriteAllText(s, sText.Replace("|", vbCrLf))
    End Sub

    Private Function Run(ByVal sName As String, ByVal ParamArray args() As Object) As Object
        Return GetType(frmMain).GetMethod(sName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(f, args)
    End Function

    Private Function Grid() As clsDataGridEx
        Return CType(GetType(frmMain).GetProperty("dgResult", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f), clsDataGridEx)
    End Function

    ' Makes the row of question sCode current.
    Private Sub Pick(ByVal sCode As String)
        Dim g As clsDataGridEx = Grid()
        Dim dt As DataTable = CType(g.DataSource, DataSet).Tables(g.DataMember)
        Dim i As Integer = dt.Rows.Cast(Of DataRow)().ToList().FindIndex(Function(r) CStr(r("問題ｺｰﾄﾞ")) = sCode)
        g.CurrentCell = New Windows.Forms.DataGridCell(i, 0)
    End Sub

    ' What the stand-in showed, oldest first; the folder is emptied.
    Private Function Shown() As String()
        If Not Directory.Exists(sOut) Then Return New String() {}
        Dim a() As String = Directory.GetFiles(sOut).OrderBy(Function(s) s).Select(Function(s) File.ReadAllText(s)).ToArray()
        Directory.Delete(sOut, True)
        Return a
    End Function

    ' Asserts that sDoc holds the parts in this order.
    Private Shared Sub InOrder(ByVal sDoc As String, ByVal ParamArray parts() As String)
        Dim p As Integer = 0
        For Each s As String In parts
            p = sDoc.IndexOf(s, p, StringComparison.Ordinal)
            Assert.True(p >= 0, "missing or out of order: " & s & " in " & sDoc)
        Next
    End Sub

    ' Single question, its answer (bJumpAns) and all questions of the exam, through DispWpFile on
    ' the current row as the buttons call it: 2012 (own files and "a" answer files), 2008 (one
    ' file with 【問題】 and 【解答】), 2003 (one combined file for the exam).
    <Theory>
    <InlineData("Word")>
    <InlineData("Ichitaro")>
    Public Sub QuestionAnswerAndExamOfEachEraReachTheWordProcessor(ByVal sWp As String)
        strctMySubject.sInitWpApp = sWp
        Dim Disp = Function(bAll As Boolean, bAns As Boolean) As String
                       Run("DispWpFile", bAll, Grid(), False, bAns)
                       Return Shown().Single()
                   End Function

        Pick("N001P01")
        Assert.Equal({"【問題】", "問N1"}, Disp(False, False).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries))
        Assert.Equal({"【解答】", "答N1"}, Disp(False, True).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries))
        InOrder(Disp(True, False), "2012年度　東都大学　2/25　理学部", "問N1", "答N1", "問N2", "【解答２】", "収録なし")

        Pick("J004P01")
        InOrder(Disp(False, False), "問J1", "答J1")
        InOrder(Disp(False, True), "問J1", "【解答】", "答J1")
        InOrder(Disp(True, False), "2008年度　東都大学　2/10　文学部", "問J1", "答J1")

        Pick("D005P02")
        For Each bAns As Boolean In {False, True}
            Dim sDoc As String = Disp(False, bAns)
            InOrder(sDoc, "2003年度　東都大学　2/12　法学部", "【２】", "問D2", "【解答２】", "答D2")
            Assert.DoesNotContain("D1", sDoc)
        Next
        InOrder(Disp(True, False), "問D1", "問D2", "答D1", "答D2")
    End Sub

    Private Function Enabled() As String
        Return String.Join(",", {"btnDispPDF", "btnDispText", "btnDispWpAppAll", "btnDispWpApp", "btnDispWpAppAns"}.Select(
            Function(n) If(CType(GetType(frmMain).GetProperty(n, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f), Windows.Forms.Button).Enabled, "1", "0")))
    End Function

    ' The row change runs the existence checks that enable PDF, text, all, single and answer.
    <Fact>
    Public Sub ExistenceChecksEnableTheButtonsOfTheFilesThere()
        Put("Data12\PDF\N001\N001P01.PDF", "")
        Pick("N001P02")
        Pick("N001P01")
        Assert.Equal("1,0,1,1,1", Enabled())
        Pick("N001P03")
        Assert.Equal("0,0,0,0,0", Enabled())
        strctMySubject.sInitWpApp = "Ichitaro"
        File.Delete(Path.Combine(sDir, "Data03/Ichitaro/D005/D005P0.JTD"))
        Pick("D005P01")
        Assert.Equal("0,0,0,0,0", Enabled())
        Pick("N001P01")
        Assert.Equal("1,0,1,1,1", Enabled())
        strctMySubject.sInitWpApp = "Word"
        File.Delete(Path.Combine(sDir, "Data12/Word/N001/N001P01a.DOC"))
        Pick("N001P02")
        Pick("N001P01")
        Assert.Equal("1,0,1,1,0", Enabled())
    End Sub

    ' PDF and text go to the desktop's program, which Mono can't start: PDF ends in the program's
    ' error box, text in silence; the info page refuses without key registration.
    <Fact>
    Public Sub DesktopFilesFailIntoTheProgramsOwnMessages()
        Put("Data12\PDF\N001\N001P01.PDF", "%PDF")
        Put("Data12\TXT\N001\N001P01.TXT", "問N1")
        Pick("N001P03")
        Pick("N001P01")
        Assert.Equal("1,1,1,1,1", Enabled())
        Assert.StartsWith("エラー|(DispFile)エラー番号", MessageBoxes.Answer(Sub() Run("DispFile", "PDF", Grid(), False)))
        Assert.Null(MessageBoxes.Answer(Sub() Run("DispTxtFile", Grid(), False)))
        Assert.Equal("メッセージ|キー登録をすませてから実行してください。", MessageBoxes.Answer(Sub() Run("DispFileInfo", Grid(), False)))
    End Sub
End Class
