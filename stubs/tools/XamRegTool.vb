' Stand-in for the product's XamRegTool.exe, which writes machine-wide settings for the program
' (mdlCommon.SetRegValueUAC). Its argument names a Shift_JIS file of lines key, name, value,
' repeated; each value is written as a string under HKEY_LOCAL_MACHINE\SOFTWARE\<key>.
' Exit code 0 on success, 1 otherwise.
Imports Microsoft.Win32

Module XamRegTool
    Function Main(ByVal args() As String) As Integer
        Try
            Dim lines() As String = IO.File.ReadAllLines(args(0), Text.Encoding.GetEncoding("Shift_JIS"))
            If lines.Length = 0 OrElse lines.Length Mod 3 <> 0 Then Return 1
            For i As Integer = 0 To lines.Length - 1 Step 3
                Using key As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\" & lines(i))
                    key.SetValue(lines(i + 1), lines(i + 2))
                End Using
            Next
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
            Return 1
        End Try
    End Function
End Module
