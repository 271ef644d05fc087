Imports System.Reflection
Imports System.Windows.Forms
Imports DataGridExLib

' J11–J13: the test tray, making a test through the wizard and the Word stand-in, and the test
' history, each driven through the main window's own handlers (the form is made but not shown).
' Questions N001P01, N001P02 (2012) and M002P01 (2011) have Word files; M002P02 has none and
' N001P03 is not edited.
Public Class TestTrayTests
    Private ReadOnly sDir As String
    Private ReadOnly sOut As String
    Private ReadOnly f As frmMain

    Public Sub New()
        sDir = TestData.NewDatabase()
        For Each sName As String In {"IndexTbl_P.mdb", "IndexTbl_P_Master.mdb"}
            TestData.AddQuestions(IO.Path.Combine(sDir, sName))
        Next
        TestData.SelectYears(2011, 2012)
        For Each sCode As String In {"N001P01", "N001P02", "M002P01"}
            Dim sYear As String = If(sCode(0) = "N"c, "12", "11")
            strctMySubject.sDataDir(CInt(sYear)) = IO.Path.Combine(sDir, "Data" & sYear)
            Dim sWord As String = IO.Path.Combine(sDir, "Data" & sYear, "Word", sCode.Substring(0, 4))
            IO.Directory.CreateDirectory(sWord)
            IO.File.WriteAllText(IO.Path.Combine(sWord, sCode & ".DOC"), "【問題】" & vbCrLf & "問" & sCode & vbCrLf)
            IO.File.WriteAllText(IO.Path.Combine(sWord, sCode & "a.DOC"), "【解答】" & vbCrLf & "答" & sCode & vbCrLf)
        Next
        strctMySubject.sInitTempDir = IO.Path.Combine(sDir, "Template")
        IO.Directory.CreateDirectory(IO.Path.Combine(sDir, "Template", "word"))
        IO.File.WriteAllText(IO.Path.Combine(sDir, "Template", "word", "B5縦-無地.dot"), "")
        Using bmp As New Drawing.Bitmap(4, 4)
            bmp.Save(IO.Path.Combine(sDir, "Template", "B5縦-無地.BMP"), Drawing.Imaging.ImageFormat.Bmp)
        End Using
        With strctMySubject
            .sZenbunKensakuPreView = "normal" : .sInitWpApp = "word" : .sDefTemplate = "B5縦-無地.dot" : .sTestMakeOption = "auto"
            .sTestMakeHistory = "yes" : .sTestOutPutInfo = "11100000" : .iTestMakeOrder = 0
        End With
        sOut = IO.Path.Combine(sDir, "out")
        Environment.SetEnvironmentVariable("XAM_WP_OUT", sOut)
        f = New frmMain
        Dim h As IntPtr = Grid().Handle
        h = Grid("dgWel").Handle
        Run("SetDataGrid1") : Run("SetDataGrid2") : Run("InitSearchTree") : Run("Set_Hensyu_Exist_String")
        InitSQL()
        GetRecords(Grid())
    End Sub

    Private Function Run(ByVal sName As String, ByVal ParamArray args() As Object) As Object
        Return GetType(frmMain).GetMethod(sName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(f, args)
    End Function

    Private Sub Press(ByVal sHandler As String)
        Run(sHandler, Nothing, EventArgs.Empty)
    End Sub

    Private Function Ctl(ByVal sName As String) As Object
        Return GetType(frmMain).GetProperty(sName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f)
    End Function

    Private Function Grid(Optional ByVal sName As String = "dgResult") As clsDataGridEx
        Return CType(Ctl(sName), clsDataGridEx)
    End Function

    Private Function Codes(Optional ByVal sName As String = "dgResult") As String()
        Dim g As clsDataGridEx = Grid(sName)
        Dim dt As DataTable = CType(g.DataSource, DataSet).Tables(g.DataMember)
        Return dt.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("問題ｺｰﾄﾞ"))).ToArray()
    End Function

    Private Sub Check(ByVal ParamArray sCodes() As String)
        Dim g As clsDataGridEx = Grid()
        For Each r As DataRow In CType(g.DataSource, DataSet).Tables(g.DataMember).Rows
            r("ﾁｪｯｸ") = Array.IndexOf(sCodes, CStr(r("問題ｺｰﾄﾞ"))) >= 0
        Next
    End Sub

    ' Runs the action while a timer answers the forms it shows: each one is handed to the
    ' callback (which names it) and then closed.
    Private Function WhileAnswering(ByVal a As Action, ByVal answer As Func(Of Form, String)) As List(Of String)
        Dim seen As New List(Of String)
        Dim busy As New List(Of Form)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each fm As Form In Application.OpenForms
                                   If fm Is f OrElse busy.Contains(fm) Then Continue For
                                   busy.Add(fm)
                                   Try
                                       seen.Add(answer(fm))
                                   Catch ex As Exception
                                       seen.Add(ex.ToString())
                                   End Try
                                   fm.DialogResult = DialogResult.Cancel
                                   fm.Close()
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

    ' J11: checked rows go into the tray (unedited and file-less ones are refused with one
    ' message), a second put adds no duplicate, and 下へ moves the current row down.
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
    End Sub
End Class
