Imports System.Reflection
Imports DataGridExLib

' What the main-window tests share: the form (made but not shown) and its private handlers.
Public MustInherit Class MainWindowTest
    Protected f As frmMain

    ' Makes the main window with its grids bound and the search run, as its Load does; sSetUp
    ' names further set-up steps of the form to run before the search.
    Protected Sub OpenMainWindow(ByVal ParamArray sSetUp() As String)
        f = New frmMain
        ' The grids set their current cell only once they have a window handle (as when shown).
        Dim h As IntPtr = Grid().Handle
        h = Grid("dgWel").Handle
        Run("SetDataGrid1") : Run("SetDataGrid2") : Run("InitSearchTree")
        For Each sStep As String In sSetUp
            Run(sStep)
        Next
        InitSQL()
        GetRecords(Grid())
    End Sub

    Protected Function Run(ByVal sName As String, ByVal ParamArray args() As Object) As Object
        Return GetType(frmMain).GetMethod(sName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(f, args)
    End Function

    Protected Sub Press(ByVal sHandler As String)
        Run(sHandler, Nothing, EventArgs.Empty)
    End Sub

    Protected Function Ctl(ByVal sName As String) As Object
        Return GetType(frmMain).GetProperty(sName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f)
    End Function

    Protected Function Grid(Optional ByVal sName As String = "dgResult") As clsDataGridEx
        Return CType(Ctl(sName), clsDataGridEx)
    End Function

    ' The question codes of a grid's rows, in order.
    Protected Function Codes(Optional ByVal sName As String = "dgResult") As String()
        Dim g As clsDataGridEx = Grid(sName)
        Dim dt As DataTable = CType(g.DataSource, DataSet).Tables(g.DataMember)
        Return dt.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("問題ｺｰﾄﾞ"))).ToArray()
    End Function
End Class
