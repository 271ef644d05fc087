' Shows a registration form where a serial number and an activation key are entered, each split
' across four text boxes, and then checked. On load, any stored serial and key from strctMySubject
' are split into the boxes. CheckKey then compares the key boxes with Generate applied to the
' joined serial, and locks the form as registered when they match. OK repeats that check and, on
' success, passes the dashed key to WriteRegistInfo. The window's Close command is removed, and
' Closing is cancelled until OK or Cancel sets bFinished.
Imports System.Runtime.InteropServices

Public Class frmUsrRegist
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read by the Closing handler. Only a successful OK and Cancel set it, so every other close
    ''' request is refused.
    ''' </summary>
    Private bFinished As Boolean = False

    <DllImport("USER32.DLL")> Private Shared Function GetSystemMenu(ByVal hWnd As IntPtr, _
        ByVal bRevert As Integer) As IntPtr
    End Function
    <DllImport("USER32.DLL")> Private Shared Function RemoveMenu(ByVal hMenu As IntPtr, _
        ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    End Function

    ''' <summary>
    ''' MF_BYCOMMAND makes RemoveMenu find the SC_CLOSE item by its command rather than by its menu
    ''' position.
    ''' </summary>
    Private Shared SC_CLOSE As Integer = &HF060
    Private Shared MF_BYCOMMAND As Integer = &H0

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Passing 0 returns the window's own system menu for editing rather than resetting it.
        ' Removing SC_CLOSE also greys out the title-bar X, leaving OK and Cancel as the exits.
        Dim hMenu As IntPtr = GetSystemMenu(Me.Handle, 0)

        ' 閉じるボタンCLOSEの削除
        RemoveMenu(hMenu, SC_CLOSE, MF_BYCOMMAND)
    End Sub

    ''' <summary>
    ''' Any close while bFinished is False, such as Alt+F4, is cancelled, so the form stays up until
    ''' OK or Cancel.
    ''' </summary>
    Private Sub frmUsrRegist_Closing(ByVal sender As Object, _
        ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles MyBase.Closing
        'フォームを閉じれるか調査する
        If bFinished Then
            '終了
            e.Cancel = False
        Else
            'キャンセル
            e.Cancel = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Try

            ' Each serial box must be non-blank after trimming. Key boxes are not checked here, so
            ' blank keys simply fail CheckKey.
            If Trim(txtSerial_1.Text) = "" Or Trim(txtSerial_2.Text) = "" Or Trim(txtSerial_3.Text) = "" Or Trim(txtSerial_4.Text) = "" Then
                MessageBox.Show("シリアルNo.が入力されていません", "エラー")
                Exit Sub
            End If

            If CheckKey() Then
                ' The key is stored with dashes from the untrimmed key boxes, the dashed form that
                ' Load splits back apart.
                Dim sRet As String

                'キー情報書込
                sRet = WriteRegistInfo(txtKey_1.Text & "-" & txtKey_2.Text & "-" & txtKey_3.Text & "-" & txtKey_4.Text)

                MessageBox.Show("キー登録が完了しました。", "メッセージ")
                ' Set before Close so the Closing handler lets the form close.
                bFinished = True
                Me.Close()
            Else
                MessageBox.Show("シリアルNo.に対するキーが不正です。", "エラー")
            End If

        Catch ex As Exception
            MessageBox.Show("(btnOK_Click)エラー番号：" & Err.Number & vbCrLf _
                & Err.Description, "エラー")
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when Generate, given the four trimmed serial parts joined without
    ''' separators, equals the key boxes joined with dashes. For example, serial ABCD, EFGH, IJKL,
    ''' MNOP is compared as Generate("ABCDEFGHIJKLMNOP") against "k1-k2-k3-k4". Key boxes are used
    ''' as typed, so a stray space fails. Any exception shows a message and yields False.
    ''' </summary>
    Private Function CheckKey() As Boolean
        Dim bRet As Boolean = False

        Try
            Dim Key As String

            Dim sKey_1 As String = txtKey_1.Text
            Dim sKey_2 As String = txtKey_2.Text
            Dim sKey_3 As String = txtKey_3.Text
            Dim sKey_4 As String = txtKey_4.Text

            Key = Generate(Trim(txtSerial_1.Text) & Trim(txtSerial_2.Text) & Trim(txtSerial_3.Text) & Trim(txtSerial_4.Text))
            If Key = (sKey_1 & "-" & sKey_2 & "-" & sKey_3 & "-" & sKey_4) Then
                bRet = True
            Else
                bRet = False
            End If
            Return bRet

        Catch ex As Exception
            MessageBox.Show("(btnOK_Click)エラー番号：" & Err.Number & vbCrLf _
                & Err.Description, "エラー")
            Return bRet
        End Try

    End Function
    ''' <summary>
    ''' Empties all eight boxes so Load starts blank before filling in stored values.
    ''' </summary>
    Private Sub ClearScreen()
        Try

            txtSerial_1.Text = ""
            txtSerial_2.Text = ""
            txtSerial_3.Text = ""
            txtSerial_4.Text = ""
            txtKey_1.Text = ""
            txtKey_2.Text = ""
            txtKey_3.Text = ""
            txtKey_4.Text = ""

        Catch ex As Exception
            MessageBox.Show("(ClearScreen)エラー番号：" & Err.Number & vbCrLf _
                & Err.Description, "エラー")
        End Try
    End Sub

    Private Sub frmUsrRegist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClearScreen()

        'シリアルＮｏ
        If Len(strctMySubject.sSerialKey) = 19 Then
            ' A 19-character value is read as four 4-character groups at offsets 0, 5, 10 and 15,
            ' skipping the separators at 4, 9 and 14. For example, "ABCD-EFGH-IJKL-MNOP" gives
            ' ABCD, EFGH, IJKL and MNOP. Any other length leaves the boxes empty and editable.
            txtSerial_1.Text = strctMySubject.sSerialKey.Substring(0, 4)
            txtSerial_2.Text = strctMySubject.sSerialKey.Substring(5, 4)
            txtSerial_3.Text = strctMySubject.sSerialKey.Substring(10, 4)
            txtSerial_4.Text = strctMySubject.sSerialKey.Substring(15, 4)

            ' A stored serial is locked so only the key can be typed against it.
            txtSerial_1.Enabled = False
            txtSerial_2.Enabled = False
            txtSerial_3.Enabled = False
            txtSerial_4.Enabled = False

        End If

        'キー情報
        If Len(strctMySubject.sRegKey) = 19 Then
            ' The key boxes stay editable unless the check below passes.
            txtKey_1.Text = strctMySubject.sRegKey.Substring(0, 4)
            txtKey_2.Text = strctMySubject.sRegKey.Substring(5, 4)
            txtKey_3.Text = strctMySubject.sRegKey.Substring(10, 4)
            txtKey_4.Text = strctMySubject.sRegKey.Substring(15, 4)
        End If

        ' A valid stored pair disables the key boxes and OK, leaving Cancel as the only way out.
        If CheckKey() Then
            'キーが登録済み（この場合シリアルNo.は必ずある）
            txtKey_1.Enabled = False
            txtKey_2.Enabled = False
            txtKey_3.Enabled = False
            txtKey_4.Enabled = False

            btnOK.Enabled = False
            lblMessage_1.ForeColor = Color.Gray

            lblStatus.Text = "登録済"
        Else
            'キーが未登録（シリアルNo.があっても、キーが不正な場合もこのケース）
            lblStatus.Text = "未登録"
            ' ToLower makes the level match case-insensitive. OK stays usable for other levels.
            If strctMySubject.sUserLevel.ToLower() = "admin" Then
                'キー入力（アクティベーション）はアプリケーション管理者の操作
                SetShieldIconButton(btnOK.Handle)
            End If
        End If

    End Sub

    Private Sub btnCan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCan.Click
        Try
            'フォームを閉じる
            bFinished = True
            ' bFinished is set first so Closing does not cancel. Closing this way writes nothing.
            Me.Close()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Each TextChanged handler moves focus on once its box reaches MaxLength, chaining serial 1 to
    ''' 4, then key 1 to 4, then OK. With a MaxLength of 4, typing the fourth character jumps ahead.
    ''' </summary>
    Private Sub txtSerial_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerial_1.TextChanged
        Try
            If txtSerial_1.Text.Length = txtSerial_1.MaxLength Then
                txtSerial_2.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtSerial_2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerial_2.TextChanged
        Try
            If txtSerial_2.Text.Length = txtSerial_2.MaxLength Then
                txtSerial_3.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtSerial_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerial_3.TextChanged
        Try
            If txtSerial_3.Text.Length = txtSerial_3.MaxLength Then
                txtSerial_4.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtSerial_4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerial_4.TextChanged
        Try
            If txtSerial_4.Text.Length = txtSerial_4.MaxLength Then
                ' The last serial box hands focus to the first key box.
                txtKey_1.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtKey_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKey_1.TextChanged
        Try
            If txtKey_1.Text.Length = txtKey_1.MaxLength Then
                txtKey_2.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtKey_2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKey_2.TextChanged
        Try
            If txtKey_2.Text.Length = txtKey_2.MaxLength Then
                txtKey_3.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtKey_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKey_3.TextChanged
        Try
            If txtKey_3.Text.Length = txtKey_3.MaxLength Then
                txtKey_4.Focus()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtKey_4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKey_4.TextChanged
        Try
            If txtKey_4.Text.Length = txtKey_4.MaxLength Then
                ' The chain ends on OK, so the next keystroke can submit.
                btnOK.Focus()
            End If
        Catch ex As Exception

        End Try


    End Sub
End Class
