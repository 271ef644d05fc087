Imports System.Reflection
Imports System.Windows.Forms
Imports DataGridExLib

' The test tray, making a test through the wizard and the word-processor stand-ins, and
' the test history, each driven through the main window's own handlers (the form is made but not
' shown). Questions N001P01, N001P02 (2012) and M002P01 (2011) have Word and Ichitaro files;
' M002P02 has none and N001P03 is not edited.
Public Class TestTrayTests
    Inherits MainWindowTest
    Private ReadOnly sDir As String
    Private ReadOnly sOut As String

    Public Sub New()
        sDir = TestData.NewDatabase()
        For Each sName As String In {"IndexTbl_P.mdb", "IndexTbl_P_Master.mdb"}
            TestData.AddQuestions(IO.Path.Combine(sDir, sName))
        Next
        TestData.SelectYears(2011, 2012)
        For Each sCode As String In {"N001P01", "N001P02", "M002P01"}
            Dim sYear As String = If(sCode(0) = "N"c, "12", "11")
            strctMySubject.sDataDir(CInt(sYear)) = IO.Path.Combine(sDir, "Data" & sYear)
            ' The main window looks for .DOC and the wizard for .doc; this file system tells them apart.
            ' Two empty lines end each file, as Ichitaro's copy leaves out the line above its end.
            For Each sExt As String In {"Word/.DOC", "Word/.doc", "Ichitaro/.JTD", "Ichitaro/.jtd"}
                Dim sWp As String = IO.Path.Combine(sDir, "Data" & sYear, sExt.Split("/"c)(0), sCode.Substring(0, 4))
                IO.Directory.CreateDirectory(sWp)
                IO.File.WriteAllText(IO.Path.Combine(sWp, sCode & sExt.Split("/"c)(1)), "【問題】" & vbCrLf & "問" & sCode & vbCrLf & vbCrLf & vbCrLf)
                IO.File.WriteAllText(IO.Path.Combine(sWp, sCode & "a" & sExt.Split("/"c)(1)), "【解答】" & vbCrLf & "答" & sCode & vbCrLf & vbCrLf & vbCrLf)
            Next
        Next
        strctMySubject.sInitTempDir = IO.Path.Combine(sDir, "Template")
        IO.Directory.CreateDirectory(IO.Path.Combine(sDir, "Template", "word"))
        IO.File.WriteAllText(IO.Path.Combine(sDir, "Template", "word", "B5縦-無地.dot"), "")
        For Each sFolder As String In {"ICHITARO", "Ichitaro"}   ' the list reads one, the wizard opens the other
            IO.Directory.CreateDirectory(IO.Path.Combine(sDir, "Template", sFolder))
            IO.File.WriteAllText(IO.Path.Combine(sDir, "Template", sFolder, "B5縦-無地.jtt"), "")
        Next
        Using bmp As New Drawing.Bitmap(4, 4)
            bmp.Save(IO.Path.Combine(sDir, "Template", "B5縦-無地.BMP"), Drawing.Imaging.ImageFormat.Bmp)
        End Using
        With strctMySubject
            .sZenbunKensakuPreView = "normal" : .sInitWpApp = "word" : .sDefTemplate = "B5縦-無地.dot" : .sTestMakeOption = "auto"
            .sTestMakeHistory = "yes" : .sTestOutPutInfo = "11100000" : .iTestMakeOrder = 0
        End With
        sOut = IO.Path.Combine(sDir, "out")
        Environment.SetEnvironmentVariable("XAM_WP_OUT", sOut)
        OpenMainWindow("Set_Hensyu_Exist_String")
    End Sub

    Private Sub Check(ByVal ParamArray sCodes() As String)
        Dim g As clsDataGridEx = Grid()
        For Each r As DataRow In CType(g.DataSource, DataSet).Tables(g.DataMember).Rows
            r("ﾁｪｯｸ") = Array.IndexOf(sCodes, CStr(r("問題ｺｰﾄﾞ"))) >= 0
        Next
    End Sub

    ' Runs the action while a timer answers the forms it shows: each one is handed to the
    ' callback (which names it) and then closed, outside the tick, so that the callback may show
    ' forms of its own.
    Private Function WhileAnswering(ByVal a As Action, ByVal answer As Func(Of Form, String)) As List(Of String)
        Dim seen As New List(Of String)
        Dim busy As New List(Of Form)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each fm As Form In Application.OpenForms
                                   If fm Is f OrElse busy.Contains(fm) Then Continue For
                                   busy.Add(fm)
                                   fm.BeginInvoke(Sub()
                                                      Try
                                                          seen.Add(answer(fm))
                                                      Catch ex As Exception
                                                          seen.Add(ex.ToString())
                                                      End Try
                                                      fm.DialogResult = DialogResult.Cancel
                                                      fm.Close()
                                                  End Sub)
                                   Exit For
                               Next
                           End Sub
        t.Start()
        a()
        t.Dispose()
        Return seen
    End Function

    Private Function Describe(ByVal fm As Form) As String
        Dim s As String = fm.Text
        For Each fi As FieldInfo In fm.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
            If fi.FieldType Is GetType(String) Then s &= ":" & fi.Name & "=" & CStr(fi.GetValue(fm))
        Next
        Return s
    End Function

    ' Checked rows go into the tray (unedited and file-less ones are refused with one
    ' message), a second put adds no duplicate, 下へ moves the current row down, and a drag from
    ' the header moves nothing.
    <Fact>
    Public Sub CheckedRowsGoIntoTheTrayWithRefusalsAndReorder()
        Check("N001P01", "N001P02", "N001P03", "M002P01", "M002P02")
        Dim msgs As List(Of String) = WhileAnswering(Sub() Press("btnPutTray_Click"), AddressOf Describe)
        Assert.Single(msgs)
        Assert.Contains("ワープロファイルが参照先にない問題や編集なしの問題", msgs(0))
        Assert.Equal({"N001P01", "N001P02", "M002P01"}, Codes("dgWel"))
        Check("N001P02")
        Assert.Empty(WhileAnswering(Sub() Press("btnPutTray_Click"), AddressOf Describe))
        Assert.Equal({"N001P01", "N001P02", "M002P01"}, Codes("dgWel"))
        Grid("dgWel").CurrentRowIndex = 0
        Press("btnDown_Click")
        Assert.Equal({"N001P02", "N001P01", "M002P01"}, Codes("dgWel"))
        ' A drag that starts on the header (row -1) and ends on a row moves nothing.
        GetType(frmMain).GetField("pv_iWelMouseDownRow", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, -1)
        Dim rc As Drawing.Rectangle = Grid("dgWel").GetCellBounds(1, 1)
        Assert.Empty(WhileAnswering(Sub() Run("dgWel_MouseUp", Grid("dgWel"), New MouseEventArgs(MouseButtons.Left, 1, rc.X + 2, rc.Y + 2, 0)), AddressOf Describe))
        Assert.Equal({"N001P02", "N001P01", "M002P01"}, Codes("dgWel"))
    End Sub
    ' An empty tray or one with no row checked is refused; テスト作成 from the three tray
    ' rows, through 作成 and the wizard's own button, in each order mode (講語別, 別々, 問題のみ,
    ' 解答のみ) in Word and Ichitaro: one document with each part under its heading and info line,
    ' in the wizard's row order (a drag reorders it); each made test adds one history set.
    <Theory>
    <InlineData("word", "B5縦-無地.dot")>
    <InlineData("Ichitaro", "B5縦-無地.jtt")>
    Public Sub MakeTestAssemblesThePartsInEachOrderAndRecordsTheHistory(ByVal sWp As String, ByVal sTemplate As String)
        Assert.Contains("作成する問題をテストトレイに追加してください。", WhileAnswering(Sub() Press("btnMakeTest_Click"), AddressOf Describe).Single())
        Check("N001P01", "N001P02", "M002P01", "M002P02")
        WhileAnswering(Sub() Press("btnPutTray_Click"), AddressOf Describe)
        Dim tray As DataTable = CType(Grid("dgWel").DataSource, DataSet).Tables(Grid("dgWel").DataMember)
        For Each r As DataRow In tray.Rows : r(0) = False : Next
        Assert.Contains("チェックが１つもつけられていません。", WhileAnswering(Sub() Press("btnMakeTest_Click"), AddressOf Describe).Single())
        For Each r As DataRow In tray.Rows : r(0) = True : Next
        Dim codes = {"N001P01", "N001P02", "M002P01"}
        Dim info = {"2012 東都大学 2/25 理学部", "2012 東都大学 2/25 理学部", "2011 浪速大学 1/20 工学部"}
        ' The part at position iPos of question iCode: the heading follows the position.
        Dim Part = Function(iPos As Integer, iCode As Integer, bAns As Boolean) If(bAns, pv_csBookMarkAnsA(iPos), pv_csBookMarkDocA(iPos)) & "<" & codes(iCode) & "> " & info(iCode) & " " & vbCrLf & If(bAns, "答", "問") & codes(iCode)
        Dim q = Enumerable.Range(0, 3).Select(Function(i) Part(i, i, False)).ToArray()
        Dim a = Enumerable.Range(0, 3).Select(Function(i) Part(i, i, True)).ToArray()
        ' For 別々 the third row is first dragged to the top of the wizard's list.
        Dim moved = {2, 0, 1}
        Dim expected = {q.Concat(a), Enumerable.Range(0, 3).SelectMany(Function(i) {Part(i, moved(i), False), Part(i, moved(i), True)}), q, a}
        strctMySubject.sInitWpApp = sWp : strctMySubject.sDefTemplate = sTemplate
        For iOrder As Integer = 0 To 3
            strctMySubject.iTestMakeOrder = iOrder
            Dim msgs = WhileAnswering(Sub() Press("btnMakeTest_Click"),
                                      Function(fm)
                                          If Not TypeOf fm Is frmMakeTestWiz Then Return Describe(fm)
                                          Dim g As DataGrid = CType(fm, frmMakeTestWiz).dgMakeTest
                                          For Each drag In If(iOrder = 1, {Tuple.Create("dgMakeTest_MouseDown", 2), Tuple.Create("dgMakeTest_MouseUp", 0)}, {})
                                              Dim rc As Drawing.Rectangle = g.GetCellBounds(drag.Item2, 1)
                                              GetType(frmMakeTestWiz).GetMethod(drag.Item1, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(fm, {g, New MouseEventArgs(MouseButtons.Left, 1, rc.X + 2, rc.Y + 2, 0)})
                                          Next
                                          GetType(frmMakeTestWiz).GetMethod("btnMakeTest_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(fm, {Nothing, EventArgs.Empty})
                                          Return Describe(fm)
                                      End Function)
            Assert.Single(msgs)
            Dim sFile As String = IO.Directory.GetFiles(sOut).Single()
            Dim sDoc As String = IO.File.ReadAllText(sFile)
            IO.File.Delete(sFile)
            Dim p As Integer = 0
            For Each sPart As String In expected(iOrder)
                p = sDoc.IndexOf(sPart, p, StringComparison.Ordinal)
                Assert.True(p >= 0, iOrder & ": " & sPart & " missing or out of order in " & sDoc & String.Join("|", msgs))
            Next
            If iOrder >= 2 Then Assert.DoesNotContain(If(iOrder = 2, "答", "問"), sDoc)
        Next
        Assert.Equal("1N001P01 1N001P02 1M002P01 2M002P01 2N001P01 2N001P02 3N001P01 3N001P02 3M002P01 4N001P01 4N001P02 4M002P01",
                     String.Join(" ", Values("SELECT TestID || FileNo FROM TestLogIndex ORDER BY TestKey")))
    End Sub

    ' A template dropped on the wizard's list is copied into the template folder and listed,
    ' and the default template stays selected.
    <Fact>
    Public Sub TemplateDroppedOnTheWizardIsCopiedAndListed()
        Dim sMine As String = IO.Path.Combine(sDir, "自作.dot")
        IO.File.WriteAllText(sMine, "")
        Using w As New frmMakeTestWiz
            Dim data As New DataObject(DataFormats.FileDrop, New String() {sMine})
            GetType(frmMakeTestWiz).GetMethod("lboxSelectFormat_DragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(w, {w.lboxSelectFormat, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
            Assert.True(IO.File.Exists(IO.Path.Combine(sDir, "Template", "word", "自作.dot")))
            Assert.Equal({"B5縦-無地.dot", "自作.dot"}, w.lboxSelectFormat.Items.Cast(Of String)().OrderBy(Function(x) x).ToArray())
            Assert.Equal("B5縦-無地.dot", w.lboxSelectFormat.SelectedItem)
        End Using
    End Sub

    ' Rows written as the wizard writes them show as date → set → question in the history
    ' tree; a set is renamed (a second set of the same day may not take its name), put back into
    ' the tray with the question's memo, and a question and then a set are deleted.
    <Fact>
    Public Sub HistorySetsShowRenamePutBackAndDelete()
        AddHistory(1, 1, "N001P01", "要復習") : AddHistory(2, 1, "N001P02", " ") : AddHistory(3, 2, "M002P01", " ")
        Run("SetHistoryTree")
        Assert.Equal("2012/04/05(1(N001P01|2012|国立|東京|東都大学|理学部|前期日程,N001P02|2012|国立|東京|東都大学|理学部|前期日程),2(M002P01|2012|国立|東京|東都大学|理学部|前期日程))", TreeText())
        Dim tv As TreeView = CType(Ctl("tvHistory"), TreeView)
        Pick(tv.Nodes(0).Nodes(0))
        Run("tvHistory_BeforeLabelEdit", tv, New NodeLabelEditEventArgs(tv.Nodes(0).Nodes(0)))
        Run("tvHistory_AfterLabelEdit", tv, New NodeLabelEditEventArgs(tv.Nodes(0).Nodes(0), "期末"))
        Run("SetHistoryTree")
        Pick(tv.Nodes(0).Nodes(1))
        Run("tvHistory_BeforeLabelEdit", tv, New NodeLabelEditEventArgs(tv.Nodes(0).Nodes(1)))
        Assert.Equal({"エラー"}, AnswerBoxes(Sub() Run("tvHistory_AfterLabelEdit", tv, New NodeLabelEditEventArgs(tv.Nodes(0).Nodes(1), "期末")), DialogResult.OK))
        Run("SetHistoryTree")
        Assert.Equal({"期末", "2"}, tv.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
        Assert.Equal({"期末", "期末", "2"}, SetNames())
        Pick(tv.Nodes(0).Nodes(0))
        Assert.Empty(WhileAnswering(Sub() Press("conMenuTrVw_Kakunou_Click"), AddressOf Describe))
        Assert.Equal({"N001P01", "N001P02"}, Codes("dgWel"))
        Dim g As clsDataGridEx = Grid("dgWel")
        Assert.Equal("要復習", CStr(CType(g.DataSource, DataSet).Tables(g.DataMember).Rows(0)(21)))
        Pick(tv.Nodes(0).Nodes(0).Nodes(1))
        Assert.Equal({"確認"}, AnswerBoxes(Sub() Press("conMenuTrVw_DeleteNode_Click"), DialogResult.OK))
        Pick(tv.Nodes(0).Nodes(1))
        Assert.Equal({"確認"}, AnswerBoxes(Sub() Press("conMenuTrVw_DeleteNode_Click"), DialogResult.OK))
        Assert.Equal("2012/04/05(期末(N001P01|2012|国立|東京|東都大学|理学部|前期日程))", TreeText())
        Assert.Equal({"期末"}, SetNames())
    End Sub

    ' The history goes out to CSV and comes back in as a new set after the rows are gone;
    ' a history file of another subject, or a file of another format, is refused and adds nothing.
    <Fact>
    Public Sub HistoryCsvRoundTripAndForeignFilesRefused()
        AddHistory(1, 1, "N001P01", "要復習") : AddHistory(2, 1, "M002P01", " ")
        Run("SetHistoryTree")
        Dim sBefore As String = TreeText()
        Dim sFile As String = IO.Path.Combine(sDir, "his.csv")
        Assert.Equal("", Export_His_CSV(sFile))
        TestData.Exec(IO.Path.Combine(sDir, "IndexTbl_P.mdb"), "DELETE FROM TestLogIndex")
        Assert.Equal("", Inport_His_CSV(sFile))
        Run("SetHistoryTree")
        Assert.Equal(sBefore, TreeText())
        TestData.Exec(IO.Path.Combine(sDir, "IndexTbl_P.mdb"), "DELETE FROM TestLogIndex")
        IO.File.WriteAllLines(sFile, IO.File.ReadAllLines(sFile, Text.Encoding.Default).Select(Function(l) l.Replace("P0", "K0")), Text.Encoding.Default)
        Assert.Equal("科目が異なる履歴データです。", Inport_His_CSV(sFile))
        Assert.Empty(SetNames())
        Assert.Equal("", Run("ExportResult", sFile))
        Dim sRet As String = Nothing
        Dim sBox As String = MessageBoxes.Answer(Sub() sRet = Inport_His_CSV(sFile))
        Assert.StartsWith("Xam12PS|エラー：13", sBox)
        Assert.StartsWith("91:", sRet)
        Assert.Empty(SetNames())
    End Sub

    ' One history row as the make-test wizard writes it, made on 2012/04/05.
    Private Sub AddHistory(ByVal iKey As Integer, ByVal iID As Integer, ByVal sCode As String, ByVal sMemo As String)
        Dim h As New HISTORYINDEX With {.iTestKey = iKey, .iTestID = iID, .dateDate = #4/5/2012 10:30:00 AM#, .sFileNo = sCode,
            .sNendoCode = "2012", .sDaigakumei = "東都大学", .sNitteiHoushiki = "前期日程", .sGakubuGakka = "理学部",
            .iMondaiNo = Val("&H" & sCode.Substring(6)), .sFindItems = " ", .sMemo = sMemo, .sDaimonNo = sCode,
            .sKousyuName = "国立", .sPrefName = "東京", .sCommonNo = "", .sSetName = CStr(iID)}
        Assert.Equal("", AddTestLogIndex(h, ""))
    End Sub

    ' Picks a history node as a click on it does.
    Private Sub Pick(ByVal n As TreeNode)
        GetType(frmMain).GetField("pv_TvnSelectedNode", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, n)
        GetType(frmMain).GetField("pv_sTvFullPath", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, n.FullPath)
    End Sub

    Private Function TreeText(Optional ByVal nodes As TreeNodeCollection = Nothing) As String
        If nodes Is Nothing Then nodes = CType(Ctl("tvHistory"), TreeView).Nodes
        Return String.Join(",", nodes.Cast(Of TreeNode)().Select(Function(n) n.Text & If(n.Nodes.Count > 0, "(" & TreeText(n.Nodes) & ")", "")))
    End Function

    Private Function SetNames() As String()
        Return Values("SELECT SetName FROM TestLogIndex ORDER BY TestKey")
    End Function

    Private Function Values(ByVal sSql As String) As String()
        Dim names As New List(Of String)
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(sDir, "IndexTbl_P.mdb"))
            c.Open()
            Using r As Mono.Data.Sqlite.SqliteDataReader = New Mono.Data.Sqlite.SqliteCommand(sSql, c).ExecuteReader()
                While r.Read() : names.Add(r.GetString(0)) : End While
            End Using
        End Using
        Return names.ToArray()
    End Function
End Class
