Imports DataGridExLib

' The result grid is filled by the program's own InitSQL and GetRecords.
Public Class SearchTests
    ''' <summary>
    ''' Never shown; GetRecords fills its DataSet, and Column reads back the table that DataMember
    ''' names.
    ''' </summary>
    Private ReadOnly grid As New clsDataGridEx

    Public Sub New()
        ' Each test instance gets a fresh database folder; NewDatabase points the index path
        ' there, so InitSQL queries these five questions.
        TestData.AddQuestions(IO.Path.Combine(TestData.NewDatabase(), "IndexTbl_P.mdb"))
    End Sub

    Private Function Column(ByVal sName As String) As Object()
        Dim dt As DataTable = CType(grid.DataSource, DataSet).Tables(grid.DataMember)
        Return dt.Rows.Cast(Of DataRow)().Select(Function(r) r(sName)).ToArray()
    End Function

    <Fact>
    Public Sub InitialSearchShowsTheSelectedYearsRows()
        ' Only 2012 is selected, so the two 2011 M002 rows are left out.
        TestData.SelectYears(2012)
        InitSQL()
        Assert.Equal(3, GetRecords(grid))
        Assert.Equal({"N001P01", "N001P02", "N001P03"}, Column("問題ｺｰﾄﾞ"))
        Assert.Equal({"東都大学", "東都大学", "東都大学"}, Column("大学"))
        Assert.Equal({"○", "○", "×"}, Column("編集"))
        Assert.Equal({"等加速度", "電磁気", "運動"}, Column("分類１"))
        Assert.Equal(False, Column("ﾁｪｯｸ")(0))
    End Sub

    <Fact>
    Public Sub NoYearSelectedGivesNoRowsWithoutError()
        ' With every year flag false, the search still has to run.
        TestData.SelectYears()
        InitSQL()
        Assert.Equal(0, GetRecords(grid))
    End Sub
End Class
