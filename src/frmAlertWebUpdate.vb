' Shows a notice of how many days remain (pb_nWebUpdateInfo) to use the web update service without
' key registration. The Close item is removed from the window menu, and the Closing handler
' cancels every close until one of the two buttons sets bFinished. After the form closes, the
' caller reads IsRegistInfo to learn which button ended it.
Option Explicit On

Partial Public Class frmAlertWebUpdate
    Inherits System.Windows.Forms.Form
    Dim bFinished As Boolean = False
    Private pv_bRegistInfo As Boolean = False

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Reading Me.Handle creates the window here, so the Close command can be stripped from its
        ' system menu right away.
        Dim hMenu As IntPtr
        hMenu = GetSystemMenu(Me.Handle, 0)
        RemoveMenu(hMenu, SC_CLOSE, MF_BYCOMMAND)
    End Sub

    Private Declare Function GetSystemMenu _
      Lib "USER32.DLL" (ByVal hWnd As IntPtr, _
      ByVal bRevert As Integer) As IntPtr

    Private Declare Function RemoveMenu Lib "USER32.DLL" ( _
      ByVal hMenu As IntPtr, _
      ByVal nPosition As Integer, _
      ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' SC_CLOSE is the Close command ID, and MF_BYCOMMAND makes RemoveMenu treat nPosition as that
    ''' ID rather than as a position.
    ''' </summary>
    Private Shared SC_CLOSE As Integer = &HF060&
    Private Shared MF_BYCOMMAND As Integer = &H0&

    Private Sub frmAlertWebUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblMessage.Text _
            = "キー登録せずにWEBアップデートサービスをご利用いただける残り日数は " & pb_nWebUpdateInfo _
              & " 日です。" & vbCrLf & "WEBアップデートサービスを継続してご利用いただくにはキー登録が必要です。" _
              & vbCrLf & vbCrLf & "※キー登録をしなくても引き続きXamはご利用いただけます。"
    End Sub

    Private Sub frmAlertWebUpdate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles MyBase.Closing
        ' Alt+F4 and any other close attempt stay blocked until a button handler has set
        ' bFinished.
        If bFinished Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If

    End Sub

    Private Sub btnRegistInfo_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btnRegistInfo.Click
        Try
            ' The flag is set before Close, so IsRegistInfo already holds the answer when the
            ' dialog returns.
            Me.pv_bRegistInfo = True
            bFinished = True
            Me.Close()
        Catch exp As Exception
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Try
            bFinished = True
            Me.Close()
        Catch exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This is True only when the registration button closed the form; the OK button leaves it
    ''' False.
    ''' </summary>
    Public Function IsRegistInfo() As Boolean
        Return Me.pv_bRegistInfo
    End Function

End Class
