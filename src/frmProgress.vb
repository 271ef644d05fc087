Public Class frmProgress

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub



    Public Sub PerformStep()
        ' Advances by Step (1) and stops at Maximum.
        Me.ProgressBar1.PerformStep()
    End Sub

    Public Sub Complete()
        ' Fills the bar whatever steps remain.
        ProgressBar1.Value = ProgressBar1.Maximum
    End Sub

    Public WriteOnly Property Increment() As Integer
        Set(ByVal Value As Integer)
            ProgressBar1.Increment(Value)

        End Set
    End Property

    Public WriteOnly Property SetMaximum() As Integer
        Set(ByVal Value As Integer)
            ' Set before stepping.
            ProgressBar1.Maximum = Value
        End Set
    End Property

End Class
