''' <summary>
''' GetSeparator yields a backslash only for a non-empty path not already ending in one.
''' </summary>
Public Class CommonTests
    <Fact>
    Public Sub AppendSeparatorOnlyWhenMissing()
        Assert.Equal("\", mdlCommon.GetSeparator("/data/2012"))
        Assert.Equal("", mdlCommon.GetSeparator("/data/2012\"))
        Assert.Equal("", mdlCommon.GetSeparator(""))
    End Sub
End Class
