Imports System.Reflection
Imports System.Windows.Forms

' The admin tools' handover, the system information report and the view menu,
' each through frmMain's own handlers.
Public Class ToolsAndViewTests
    Implements IDisposable
    Private ReadOnly sDir As String = TestData.NewDatabase()

    ' Closing frmMain marks the program as shutting down for every form; the next test's forms
    ' start afresh, as a new run of the program would.
    Public Sub Dispose() Implements IDisposable.Dispose
        pb_bClosingForm = False
    End Sub

    Private Shared Sub Press(ByVal f As frmMain, ByVal sHandler As String)
        GetType(frmMain).GetMethod(sHandler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
    End Sub

    Private Shared Function Ctl(ByVal f As frmMain, ByVal sName As String) As Object
        Return GetType(frmMain).GetProperty(sName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f)
    End Function

    ' The code starts its helper programs from Application.StartupPath, which under the test
    ' runner is the test host's folder: they are copied there for the call, as the build lays
    ' them beside Xam12PS.exe.
    Private Shared Sub WithTools(ByVal names() As String, ByVal act As Action)
        Dim files() As String = names.Select(Function(s) IO.Path.Combine(Application.StartupPath, s)).ToArray()
        Try
            For i As Integer = 0 To names.Length - 1
                IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, names(i)), files(i), True)
            Next
            act()
        Finally
            For Each f As String In files
                IO.File.Delete(f)
            Next
        End Try
    End Sub

    ' After OK the rebuild program is started with its token (the stand-in logs it).
    ' The question install (MenuTInstData) ends the process with End after the same kind of
    ' handover, so it can't be driven inside the test host.
    <Fact>
    Public Sub RebuildHandsOverToRebuildDB2WithItsToken()
        Dim sLog As String = IO.Path.Combine(sDir, "handover", "handover.log")
        Environment.SetEnvironmentVariable("XAM_HANDOVER", IO.Path.GetDirectoryName(sLog))
        Try
            Using f As New frmMain
                WithTools({"RebuildDB2.exe"}, Sub()
                                                  Assert.Equal({"メッセージ"}, AnswerBoxes(Sub() Press(f, "MenuTRebuildDB_Click"), DialogResult.OK))
                                                  Dim t As DateTime = Now.AddSeconds(20)
                                                  While Not IO.File.Exists(sLog) AndAlso Now < t
                                                      Threading.Thread.Sleep(100)
                                                  End While
                                              End Sub)
            End Using
            Assert.EndsWith(vbTab & "RebuildDB2.exe" & vbTab & "Ns5IkUasd42tReP" & vbLf, IO.File.ReadAllText(sLog))
        Finally
            Environment.SetEnvironmentVariable("XAM_HANDOVER", Nothing)
        End Try
    End Sub

    ' The report on the desktop in Shift_JIS, with every section in order.
    <Fact>
    Public Sub SystemInformationReportHasEverySection()
        Dim sDesk As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        IO.Directory.CreateDirectory(sDesk)
        Dim sFile As String = IO.Path.Combine(sDesk, "Xam2012システム情報.txt")
        Using f As New frmMain
            WithTools({"getdnfwv.cmd", "getiev.cmd", "getreg.cmd"},
                      Sub() Assert.Equal({"確認", "メッセージ"}, AnswerBoxes(Sub() Press(f, "MenuHSystemInfo_Click"), DialogResult.OK)))
        End Using
        Dim s As String = IO.File.ReadAllText(sFile, Text.Encoding.GetEncoding("shift_jis"))
        Dim last As Integer = -1
        For Each sSection As String In {"■OS", "■.NET Framework", "■Internet Explorer", "■Word" & vbCrLf & "Version:", "■CPU" & vbCrLf & "CreationClassName:Win32_Processor",
                                        "■メモリ" & vbCrLf & "合計物理メモリ:", "■ディスク", "■レジストリ"}
            Dim i As Integer = s.IndexOf(sSection)
            Assert.True(i > last, sSection & " in" & vbLf & s)
            last = i
        Next
    End Sub

    ' On the shown window, the search area and the preview open and close with their menu
    ' checks and button images, a double click on the quick view toggles the info tabs (Load
    ' shows them), and a resize centres the preview button.
    ' Exit ends the process (End), so it is not driven here.
    <Fact>
    Public Sub ViewShowsAndHidesAreasAndEnlargesTheQuickView()
        TestData.AddQuestions(IO.Path.Combine(sDir, "IndexTbl_P.mdb"))
        TestData.SelectYears(2011, 2012)
        strctMySubject.sZenbunKensakuPreView = "normal" : strctMySubject.sUserLevel = "" : strctMySubject.sInitWpApp = "Word"
        ' No start-up dialog (years unreachable, registration reminder, year dialog, the wait for
        ' a data folder on the source's drive left by another test) may open.
        strctMySubject.bEnableRegDialog = False : strctMySubject.bEnableNendoDialog = False : pb_bRefNone2012 = False : pb_bRefNone2011 = False
        strctMySubject.sSourceDir = ""
        Using f As New frmMain
            Assert.Empty(AnswerBoxes(Sub()
                                         f.Show()
                                         Application.DoEvents()
                                     End Sub, DialogResult.OK))
            Dim searchArea As Control = Ctl(f, "PanelLeftBaseMid"), preview As Control = Ctl(f, "PanelRight")
            Dim tabs As Control = Ctl(f, "TabCtrPreview"), quick As Control = Ctl(f, "rtxtKaniHyouji")
            Assert.True(searchArea.Visible And preview.Visible And tabs.Visible)

            Press(f, "btnHistoryControl_Click")
            Assert.False(searchArea.Visible Or Ctl(f, "MenuESearchCommand").Checked)
            Assert.Equal(2, Ctl(f, "btnHistoryControl").ImageIndex)
            Press(f, "MenuESearchCommand_Click")
            Assert.True(searchArea.Visible And Ctl(f, "MenuESearchCommand").Checked)
            Assert.Equal(0, Ctl(f, "btnHistoryControl").ImageIndex)

            Dim iWidth As Integer = preview.Width
            Press(f, "btnPreviewControl_Click")
            Assert.False(preview.Visible Or Ctl(f, "MenuEPreView").Checked Or Ctl(f, "MenuEMaxMin").Enabled)
            Assert.Equal(2, Ctl(f, "btnPreviewControl").ImageIndex)
            Press(f, "MenuEPreView_Click")
            Assert.True(preview.Visible And Ctl(f, "MenuEPreView").Checked And Ctl(f, "MenuEMaxMin").Enabled)
            Assert.Equal({0, iWidth}, {Ctl(f, "btnPreviewControl").ImageIndex, preview.Width})

            Dim iSmall As Integer = quick.Height
            Press(f, "rtxtKaniHyouji_DoubleClick")
            Assert.False(tabs.Visible)
            Assert.True(quick.Height > iSmall)
            Press(f, "MenuEMaxMin_Click")
            Assert.True(tabs.Visible)
            Assert.Equal(iSmall, quick.Height)

            f.Height = 700
            Application.DoEvents()
            Assert.Equal((700 - Ctl(f, "btnPreviewControl").Height) \ 2, Ctl(f, "btnPreviewControl").Top)
            f.Close()
        End Using
    End Sub
End Class
