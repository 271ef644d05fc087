Imports System.Reflection
Imports System.Windows.Forms

' Web update timing and the help menu's PDF manual, through the program's own code.
' The rebuild and system information are in ToolsAndViewTests.
Public Class HandoverTests

    ' Once the handover has recorded its time, the next start waits for the mode's interval.
    <Fact>
    Public Sub WebUpdateIsDueOnlyAfterTheModesInterval()
        Set_SubjectCode()
        SetRegValue("WebUpdateTime", "")
        Assert.True(IsWebUpdateExecute(1))
        RecordWebUpdateTime()
        Assert.False(IsWebUpdateExecute(0))
        Assert.False(IsWebUpdateExecute(1))
        SetRegValue("WebUpdateTime", Format(Now.AddDays(-8), FORMAT_DATETIME))
        Assert.True(IsWebUpdateExecute(1))
        Assert.False(IsWebUpdateExecute(2))
        ' Mode 3 is the alert's "don't care" choice: never due.
        Assert.False(IsWebUpdateExecute(3))
        SetRegValue("WebUpdateTime", "")
    End Sub

    ' A year's data counts for the update only with a question file in its <kind>\N000
    ' folder, on another drive than the source (CD) folder, compared by the first three letters.
    <Fact>
    Public Sub WebUpdateNeedsTheYearsQuestionsCopiedOffTheSource()
        Dim sData As String = IO.Path.Combine(TestData.NewDatabase(), "Data12")
        IO.Directory.CreateDirectory(IO.Path.Combine(sData, "WORD", "N000"))
        strctMySubject.sDataDir(12) = sData : strctMySubject.sUpdateYear = "00000000"
        strctMySubject.sSourceDir = "/media/cdrom"
        Assert.False(SetYear_Of_Enabled())
        IO.File.WriteAllText(IO.Path.Combine(sData, "WORD", "N000", "N000P01.doc"), "")
        Assert.True(SetYear_Of_Enabled())
        strctMySubject.sSourceDir = sData.Substring(0, 3) & "cdrom"
        Assert.False(SetYear_Of_Enabled())
    End Sub

    ' The PDF manual opened is the newest one that exists. Under Mono only an executable
    ' file can be opened, so the manuals here are scripts that log their own name.
    <Fact>
    Public Sub PdfManualOpensTheNewestThatExists()
        TestData.NewDatabase()      ' the main window reads its keywords from it when made
        Dim sLog As String = IO.Path.GetTempFileName()
        Dim files() As String = {"ManualXam10.pdf", "ManualXam08.pdf"}.Select(Function(s) IO.Path.Combine(Application.StartupPath, s)).ToArray()
        Try
            For Each f As String In files
                IO.File.WriteAllText(f, "#!/bin/sh" & vbLf & "basename ""$0"" >> '" & sLog & "'" & vbLf)
                Process.Start("chmod", "+x """ & f & """").WaitForExit()
            Next
            Using frm As New frmMain
                GetType(frmMain).GetMethod("MenuHPDFManual_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {Nothing, EventArgs.Empty})
            End Using
            Dim t As DateTime = Now.AddSeconds(10)
            While IO.File.ReadAllText(sLog) = "" AndAlso Now < t
                Threading.Thread.Sleep(100)
            End While
            Assert.Equal("ManualXam10.pdf" & vbLf, IO.File.ReadAllText(sLog))
        Finally
            For Each f As String In files
                IO.File.Delete(f)
            Next
            IO.File.Delete(sLog)
        End Try
    End Sub
End Class
