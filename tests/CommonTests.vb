Public Class CommonTests
    <Fact>
    Public Sub AppendSeparatorOnlyWhenMissing()
        Assert.Equal("\", mdlCommon.IsAppendSeparator("/data/2012"))
        Assert.Equal("", mdlCommon.IsAppendSeparator("/data/2012\"))
        Assert.Equal("", mdlCommon.IsAppendSeparator(""))
    End Sub
End Class
