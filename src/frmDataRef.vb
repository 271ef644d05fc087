' Asks the user to insert the disc named in pb_sCDROM and reports the choice in pb_sResult. The
' Close item is removed from the window menu, and the Closing handler cancels every close until a
' button sets bFinished, so a button is the only way out. The caller sets pb_sCDROM before showing
' the form and reads pb_sResult afterwards.
Option Explicit On

Partial Public Class frmDataRef
    Inherits System.Windows.Forms.Form

    Public pb_sCDROM As String = ""
    ''' <summary>
    ''' Result codes: 1 means CD-ROM, 2 means continue, 3 means cancel. The value stays 0 if no
    ''' button was pressed.
    ''' </summary>
    Public pb_sResult As Integer = 0

    Private Declare Function GetSystemMenu _
       Lib "USER32.DLL" (ByVal hWnd As IntPtr, _
       ByVal bRevert As Integer) As IntPtr

    Private Declare Function RemoveMenu Lib "USER32.DLL" ( _
      ByVal hMenu As IntPtr, _
      ByVal nPosition As Integer, _
      ByVal wFlags As Integer) As Integer

    Private Shared SC_CLOSE As Integer = &HF060&
    Private Shared MF_BYCOMMAND As Integer = &H0&

    Private bFinished As Boolean = False

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        Dim hMenu As IntPtr
        ' Reading Me.Handle forces the window to be created so its Close command can be removed.
        hMenu = GetSystemMenu(Me.Handle, 0)
        RemoveMenu(hMenu, SC_CLOSE, MF_BYCOMMAND)
    End Sub

    Private Sub frmDataRef_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles MyBase.Closing
        ' Any close that does not come from one of the three buttons is cancelled here.
        If bFinished Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If

    End Sub

    Private Sub frmDataRef_Activated(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Activated
        ' The prompt is rebuilt on each activation, so a new pb_sCDROM value set between
        ' activations is shown.
        lblInsert.Text = "CD-ROMから参照する場合は「" & pb_sCDROM & "」ディスクをセットして"

        Me.Activate()
    End Sub


    Private Sub btnCDROM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                        Handles btnCDROM.Click
        ' Each button stores its code and sets bFinished before Close, so the Closing guard lets
        ' the form close.
        pb_sResult = 1
        bFinished = True
        Me.Close()
    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                        Handles btnContinue.Click
        pb_sResult = 2
        bFinished = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                        Handles btnCancel.Click
        pb_sResult = 3
        bFinished = True
        Me.Close()
    End Sub


End Class
