''' <summary>
''' Asks for key registration for the web update service and offers three ways out: registration
''' info, register now, or postpone with OK. Each button sets at most one flag and then closes the
''' form. The caller then queries IsRegistInfo, IsRegistNow and IsDontCare. SetManualOpen must be
''' called before the form loads, because Load reads pv_bIsManualOpen to choose the message and to
''' hide the checkbox. Closing is not blocked in code; the CreateParams class style only greys out
''' the title-bar close button.
''' </summary>
Public Class frmAlertWebUpdate2

    Private pv_bRegistInfo As Boolean = False
    Private pv_bRegistNow As Boolean = False
    Private pv_bIsManualOpen As Boolean = False

#Region " キャプションバーのクリック無効化 "
    '****************************************************************************
    '*  キャプションバーのクリック無効化 
    '*
    '****************************************************************************
    'キャプションバーのクリックを無効にする
    Protected Overloads Overrides ReadOnly Property CreateParams() _
                            As System.Windows.Forms.CreateParams
        <Security.Permissions.SecurityPermission( _
        Security.Permissions.SecurityAction.LinkDemand, _
        Flags:=Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
        Get
            ' CS_NOCLOSE disables the Close item on the window menu and the title-bar close
            ' button.
            Const CS_NOCLOSE As Integer = &H200 'added

            Dim cp As System.Windows.Forms.CreateParams = _
                                MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE
            Return cp
        End Get
    End Property
#End Region

    Private Sub btnRegistInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistInfo.Click
        Me.pv_bRegistInfo = True

        Me.Close()
    End Sub

    Private Sub btnRegistNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistNow.Click
        Me.pv_bRegistNow = True

        Me.Close()
    End Sub

    ''' <summary>
    ''' No flag is set here, so after OK both IsRegistInfo and IsRegistNow return False.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Me.Close()
    End Sub

    Public Function IsRegistInfo() As Boolean
        Return Me.pv_bRegistInfo
    End Function
    Public Function IsRegistNow() As Boolean
        Return Me.pv_bRegistNow
    End Function
    ''' <summary>
    ''' Load resets the checkbox to False and hides it in manual mode, so in that mode this always
    ''' returns False.
    ''' </summary>
    Public Function IsDontCare() As Boolean

        Return Me.chkDontCare.Checked
    End Function

    ''' <summary>
    ''' Call this before Show or ShowDialog. Calling it with no argument turns manual mode on.
    ''' </summary>
    Public Sub SetManualOpen(Optional ByVal bValue As Boolean = True)
        Me.pv_bIsManualOpen = bValue
    End Sub

    Private Sub frmAlertWebUpdate2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The comparison ignores case, so a level of "Admin" enables Register Now and hides the
        ' admin-only notice. Any other level disables the button and shows the notice.
        lblToDoAdminMsg.Visible = Not (strctMySubject.sUserLevel.ToLower = "admin")
        btnRegistNow.Enabled = (strctMySubject.sUserLevel.ToLower = "admin")

        ' The checkbox is cleared on every load, so an earlier choice does not carry over.
        chkDontCare.Checked = False

        If Me.pv_bIsManualOpen Then
            chkDontCare.Visible = False
            btnOK.Text = "後で登録する（今はWebアップデートしない）"
            lblMessage.Text = "WEBアップデートサービスをご利用いただくにはキー登録が必要です。"
        Else
            lblMessage.Text = "WEBアップデートサービスを継続してご利用いただくにはキー登録が必要です。" _
                              & vbCrLf & vbCrLf & "キー登録およびWEBアップデートをせずにXamをご利用いただくには [ 保留にしてXamを起動する ] を選んでください。" _
                              & vbCrLf & vbCrLf & "※キー登録をしなくても引き続きXamはご利用いただけます。"
        End If

    End Sub

End Class
