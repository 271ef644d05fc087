' Stand-in for the maker's control libraries DataGridExLib, SearchTreeLib and RichTextBoxExLib,
' which can't be had: plain Windows Forms controls with the members the program calls.
Namespace Global.DataGridExLib
    Public Class clsDataGridEx
        Inherits System.Windows.Forms.DataGrid
        Private oLastSource As Object
        Private sLastMember As String = ""
        Private bRebinding As Boolean
        Private WithEvents oTable As System.Data.DataTable

        ' Mono's DataGrid raises DataSourceChanged whenever its BindingContext changes, even with
        ' no data source; the control raises it only when the source or member really changes.
        Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
            If bRebinding OrElse (DataSource Is oLastSource AndAlso DataMember = sLastMember) Then Return
            oLastSource = DataSource
            sLastMember = DataMember
            If TypeOf DataSource Is System.Data.DataSet Then oTable = CType(DataSource, System.Data.DataSet).Tables(DataMember)
            MyBase.OnDataSourceChanged(e)
        End Sub

        ' Mono's read-only DataGrid fails on the first row added to an empty bound table (its
        ' position handler asks for the bounds of a row it has not made) and never shows it, as
        ' with the test tray; binding the same table again shows the rows.
        Private Sub oTable_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles oTable.RowChanged
            If e.Action <> System.Data.DataRowAction.Add OrElse Not [ReadOnly] OrElse VisibleRowCount > 0 OrElse Not IsHandleCreated Then Return
            BeginInvoke(New MethodInvoker(Sub()
                                              Dim oSource As Object = DataSource
                                              Dim sMember As String = DataMember
                                              bRebinding = True
                                              SetDataBinding(Nothing, "")
                                              SetDataBinding(oSource, sMember)
                                              bRebinding = False
                                          End Sub))
        End Sub

        ' Mono's DataGrid ends the current edit through a list manager it may not have (no data
        ' source): leaving such a grid, e.g. by clicking the history tree, killed the program. An
        ' empty grid entered (see OnEnter) ends that edit on a row it does not have.
        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            Try
                MyBase.OnLeave(e)
            Catch ex As NullReferenceException When ListManager Is Nothing
            Catch ex As IndexOutOfRangeException When ListManager Is Nothing OrElse ListManager.Count = 0
            End Try
        End Sub

        ' Mono's DataGrid starts editing the current cell on Enter and looks up the bounds of a row
        ' that an empty grid does not have (.NET's DataGrid does not throw there): a click into the
        ' empty test tray on the first start killed the program.
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            Try
                MyBase.OnEnter(e)
            Catch ex As IndexOutOfRangeException When ListManager Is Nothing OrElse ListManager.Count = 0
            End Try
        End Sub
    End Class
End Namespace

Namespace Global.SearchTreeLib
    ' A grid of header links with no rows: it takes the grid stand-in's guards, since entering it
    ' from the result grid killed the program the same way (see clsDataGridEx.OnEnter).
    Public Class SearchTree
        Inherits DataGridExLib.clsDataGridEx

        Public Property HScrollBarVisible() As Boolean
            Get
                Return HorizScrollBar.Visible
            End Get
            Set(ByVal value As Boolean)
                HorizScrollBar.Visible = value
            End Set
        End Property

        Public ReadOnly Property HScrollBarHeight() As Integer
            Get
                Return HorizScrollBar.Height
            End Get
        End Property
    End Class
End Namespace

Namespace Global.RichTextBoxExLib
    Public Class clsRichTextBoxEx
        Inherits System.Windows.Forms.RichTextBox

        Public Property Keyword As String = ""
        Public Property AgreementWord As Boolean

        ' Highlights every occurrence of Keyword; an empty Keyword clears the highlight. The
        ' fore colour is set too: Mono stores SelectionBackColor but never paints it.
        Public Sub ShowKeyword()
            Dim iStart As Integer = SelectionStart
            SelectAll()
            SelectionBackColor = BackColor
            SelectionColor = ForeColor
            If Keyword <> "" Then
                Dim i As Integer = Text.IndexOf(Keyword, StringComparison.OrdinalIgnoreCase)
                While i >= 0
                    [Select](i, Keyword.Length)
                    SelectionBackColor = Drawing.Color.Yellow
                    SelectionColor = Drawing.Color.Red
                    i = Text.IndexOf(Keyword, i + Keyword.Length, StringComparison.OrdinalIgnoreCase)
                End While
            End If
            [Select](iStart, 0)
        End Sub
    End Class
End Namespace
