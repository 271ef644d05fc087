''' <summary>
''' Shows and paints the form immediately, while it is still loading.
''' </summary>
Public Class frmStartUp

    Private Sub frmStartUp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Show()
        Application.DoEvents()
    End Sub

End Class
