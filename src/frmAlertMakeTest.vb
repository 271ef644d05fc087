''' <summary>
''' A two-button dialog whose title-bar close command is removed and whose Closing handler cancels
''' closing until one of the buttons sets the finished flag. Afterwards, callers read IsMakeTest to
''' learn whether the make-test button or the cancel button was used.
''' </summary>
Public Class frmAlertMakeTest

    Private bFinished As Boolean = False
    Private pv_bMakeTest As Boolean = False

    'クローズボタンの無効化
    Private Declare Function GetSystemMenu Lib "USER32.DLL" (ByVal hWnd As IntPtr, _
    ByVal bRevert As Integer) As IntPtr

    Private Declare Function RemoveMenu Lib "USER32.DLL" ( _
    ByVal hMenu As IntPtr, _
    ByVal nPosition As Integer, _
    ByVal wFlags As Integer) As Integer

    Private Shared SC_CLOSE As Integer = &HF060
    Private Shared MF_BYCOMMAND As Integer = &H0

    Public Sub New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'クローズボタンの無効化
        Dim hMenu As IntPtr
        ' A bRevert of 0 returns the window's own system menu so it can be changed, and removing
        ' SC_CLOSE by command disables the close item and button.
        hMenu = GetSystemMenu(Me.Handle, 0)
        RemoveMenu(hMenu, SC_CLOSE, MF_BYCOMMAND)

    End Sub

    Private Sub frmAlertWebUpdate_Closing(ByVal sender As Object, _
                                           ByVal e As System.ComponentModel.CancelEventArgs) _
                                           Handles MyBase.Closing
        'フォームクロース時に完了フラグがたっていないならばクロースをキャンセル
        If bFinished = True Then
            e.Cancel = False
        Else
            ' Closing is refused until a button sets bFinished, so the dialog ends through its
            ' buttons.
            e.Cancel = True
        End If
    End Sub

    Private Sub btnMakeTest_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles btnMakeTest.Click
        Try
            'テスト作成を選択されたら
            '完了フラグをたてる
            pv_bMakeTest = True
            ' The flag must be set before Close, or the Closing handler would cancel the close.
            bFinished = True
            Me.Close()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) _
                                   Handles btnCancel.Click
        Try
            '完了フラグをたてる
            bFinished = True
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Public Function IsMakeTest() As Boolean
        ' This stays False unless btnMakeTest was clicked.
        Return pv_bMakeTest
    End Function
End Class
