' Shows a notice that product key registration is not finished, with the benefits of registering
' and a clickable link. The form cannot be dismissed except through its two buttons: the title-bar
' close command is removed, and the Closing handler cancels every close until bFinished is set.
' Only admin users get an enabled Register Now button. Both buttons call WriteRegistToDo when the
' checkbox is ticked, and IsRegistNow reports whether Register Now was pressed.
Imports System.Runtime.InteropServices.DllImportAttribute
Imports System.Runtime.InteropServices 'APIを使用するのに必要です
Public Class frmToDoRegist
    ''' <summary>
    ''' Only the two button handlers set this, so Alt+F4 or any other close attempt is cancelled
    ''' while it is False.
    ''' </summary>
    Private bFinished As Boolean = False
    Private pv_bRegistNow As Boolean = False

    'ウィンドウの閉じるボタンを無効にするためAPIを使用
    Private Declare Function GetSystemMenu Lib "USER32.DLL" (ByVal hWnd As IntPtr, ByVal bRevert As Int32) As IntPtr
    Private Declare Function RemoveMenu Lib "USER32.DLL" (ByVal hMenu As IntPtr, ByVal nPosition As Int32, ByVal wFlags As Int32) As Int32
    ''' <summary>
    ''' This is the system-menu Close command ID, removed by command rather than by menu position.
    ''' </summary>
    Private Shared SC_CLOSE As Int32 = &HF060
    Private Shared MF_BYCOMMAND As Int32 = &H0

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        'ウィンドウの閉じるボタンを使用不可にする
        Dim ip As IntPtr = GetSystemMenu(Me.Handle, 0)
        ' This removes the Close item and disables the title-bar X, but the Closing handler is
        ' still needed to block other ways of closing.
        RemoveMenu(ip, SC_CLOSE, MF_BYCOMMAND)
    End Sub

    Private Sub frmToDoRegist_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'アドミン以外では登録ボタンを無効にし、登録に関するメッセージを表示する。
        lblToDoAdminMsg.Visible = Not strctMySubject.sUserLevel.ToLower = "admin"
        btnRegistNow.Enabled = IIf(strctMySubject.sUserLevel.ToLower = "admin", True, False)

        rtxtMessage.Text = "キー登録が完了していません。" + vbCrLf + vbCrLf + "お手元に登録完了通知がある場合は、そこに記載されている製品キーをご登録ください。" + vbCrLf + "ソフトウェアご登録がお済みでない場合は、製品パッケージ内の登録ハガキにシリアルNo.等必要事項をご記入の上、弊社までお送りください。登録が済み次第、登録完了通知で製品キーをお知らせいたします。" + vbCrLf + vbCrLf + "ご登録はWebフォームからでも可能です。" + vbCrLf + "https://www.vendor.example/support/reg/" + vbCrLf + vbCrLf + "※キー登録をしなくても引き続きXamはご利用いただけます。"
        lblMelit.Text = "・WEBアップデート機能が利用でき、アップデートCD配布前にいち早く情報を入手できます" + vbCrLf + _
                        "・製品の利用方法などテクニカルサポートを受けられます" + vbCrLf + _
                        "・万が一、シリアルNoや購入履歴情報を紛失された場合でもお答えできます"

    End Sub

    Private Sub frmToDoRegist_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If bFinished Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' The catch is empty, so if WriteRegistToDo throws, bFinished stays False and the form
            ' stays open.
            If Me.chkDontCare.Checked = True Then Call WriteRegistToDo()
            bFinished = True
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnRegistNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistNow.Click
        Try
            ' This is set before the write, so it stays True even if the write throws and the form
            ' remains open.
            pv_bRegistNow = True
            If Me.chkDontCare.Checked = True Then Call WriteRegistToDo()
            bFinished = True
            Me.Close()
        Catch ex As Exception

        End Try

    End Sub
    '登録を行う場合は「True」を返す
    Public Function IsRegistNow() As Boolean
        Return pv_bRegistNow
    End Function

    Private Sub rtxtMessage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles rtxtMessage.LinkClicked
        ' Opens the clicked link with the system's default handler for its scheme.
        System.Diagnostics.Process.Start(e.LinkText)
    End Sub

End Class
