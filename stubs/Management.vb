' Stand-in for WMI (System.Management), whose Mono version throws NotImplementedException.
' It answers only what the program asks (Help → システム情報): "SELECT * FROM Win32_Processor",
' one object per physical processor, from the machine's /proc/cpuinfo. Other classes give no
' objects. Compiled into Xam12PS.exe only off Windows.
Option Strict Off
Option Explicit On

Namespace Global.System.Management

    Public Class ManagementObjectSearcher
        Private ReadOnly sQuery As String

        Public Sub New(ByVal queryString As String)
            sQuery = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim col As New ManagementObjectCollection
            If sQuery.IndexOf("Win32_Processor", StringComparison.OrdinalIgnoreCase) < 0 Then Return col
            ' /proc/cpuinfo lists each logical processor as a block of "name : value" lines.
            Dim seen As New Dictionary(Of String, Boolean)
            For Each sBlock As String In IO.File.ReadAllText("/proc/cpuinfo").Split({vbLf & vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim info As New Dictionary(Of String, String)
                For Each sLine As String In sBlock.Split(CChar(vbLf))
                    Dim i As Integer = sLine.IndexOf(":")
                    If i > 0 Then info(sLine.Substring(0, i).Trim()) = sLine.Substring(i + 1).Trim()
                Next
                Dim sId As String = Nothing
                info.TryGetValue("physical id", sId)
                If seen.ContainsKey("" & sId) Then Continue For
                seen("" & sId) = True
                Dim mo As New ManagementObject
                Dim sVal As String = Nothing
                mo.Props("CreationClassName") = "Win32_Processor"
                If info.TryGetValue("cpu MHz", sVal) Then mo.Props("MaxClockSpeed") = CUInt(Math.Round(Val(sVal)))
                mo.Props("Caption") = Runtime.InteropServices.RuntimeInformation.OSArchitecture.ToString() & _
                    " Family " & Look(info, "cpu family") & " Model " & Look(info, "model") & " Stepping " & Look(info, "stepping")
                col.Items.Add(mo)
            Next
            Return col
        End Function

        Private Shared Function Look(ByVal info As Dictionary(Of String, String), ByVal sKey As String) As String
            Dim s As String = ""
            info.TryGetValue(sKey, s)
            Return s
        End Function
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable
        Friend ReadOnly Items As New List(Of ManagementObject)

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class ManagementObject
        Friend ReadOnly Props As New Dictionary(Of String, Object)

        ' A property WMI has no value for reads as Nothing.
        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Dim o As Object = Nothing
                Props.TryGetValue(propertyName, o)
                Return o
            End Get
        End Property
    End Class

End Namespace
