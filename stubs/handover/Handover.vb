' Stand-in for the product's helper programs that Xam12PS hands over to and then closes:
' WebUpdateP.exe (web update), RebuildDB2.exe (database rebuild) and XamCopyTool2.exe (question
' install). Built once and copied under those three names next to Xam12PS.exe. It does no update,
' rebuild or copy: it appends one line "<time><TAB><its file name><TAB><arguments>" to
' handover.log in $XAM_HANDOVER (default ~/Xam12PS-handover), so the handover can be seen.
Module Handover
    Function Main(ByVal args() As String) As Integer
        Dim sDir As String = Environment.GetEnvironmentVariable("XAM_HANDOVER")
        If String.IsNullOrEmpty(sDir) Then
            sDir = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Xam12PS-handover")
        End If
        IO.Directory.CreateDirectory(sDir)
        Dim sName As String = IO.Path.GetFileName(Reflection.Assembly.GetEntryAssembly().Location)
        IO.File.AppendAllText(IO.Path.Combine(sDir, "handover.log"),
            Now.ToString("yyyy/MM/dd HH:mm:ss") & vbTab & sName & vbTab & String.Join(" ", args) & vbLf)
        Return 0
    End Function
End Module
