''' <summary>
''' Builds a text table for the years 2012 down to 2000, marking each year with ○ or × twice: once
''' from IsExistDataDir and once from that year's flag in strctMySubject. The Closing handler
''' cancels every close until a button handler sets bFinished. btnOK writes the registry only when
''' the checkbox is ticked, while btnConfigNow always writes it and sets the flag that IsConfigNow
''' returns. The caller reads that flag after the dialog has closed.
''' </summary>
Public Class frmSearchNendo

    'X ボタン(閉じる)を消す処理（クラスは未定義の為Declareを使う）
    Private Declare Function GetSystemMenu Lib "USER32.DLL" (ByVal hWnd As IntPtr, _
                                                       ByVal bRevert As Integer) _
                                                       As IntPtr
    Private Declare Function RemoveMenu Lib "USER32.DLL" (ByVal hMenu As IntPtr, _
                                                  ByVal nPosition As Integer, _
                                                  ByVal wFlags As Integer) _
                                                  As Integer
    ''' <summary>
    ''' SC_CLOSE is the system-menu command ID for Close; with MF_BYCOMMAND (0), RemoveMenu reads
    ''' nPosition as a command ID rather than as a zero-based position.
    ''' </summary>
    Private Shared SC_CLOSE As Integer = &HF060
    Private Shared MF_BYCOMMAND As Integer = &H0


    ''' <summary>
    ''' Set only just before Me.Close() in the two button handlers, so Alt+F4 and the title-bar
    ''' close are cancelled until a button has been pressed.
    ''' </summary>
    Private bFinished As Boolean = False

    'フォームが表示されたときに実行
    Private Sub frmSearchNendo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '*******************************
        '年度ごとに
        '問題と解答のデータフォルダが
        '存在するかチェックして、
        '表示する
        '*******************************

        lblMessage.Text = "データ参照、検索が可能な年度" & vbCrLf & vbCrLf & "　　　　　　　　　　　　　　　　　 データ参照　　検索"
        ' The sDataDir index is the year minus 2000, so 2012 uses index 12. The first mark comes
        ' from the directory check and the second from the year's boolean.
        lblMessage.Text &= vbCrLf & "2012年度（平成24年度）　　　　　 " & IIf(IsExistDataDir(2012, strctMySubject.sDataDir(12)), "○", "×") & "　　　　　" & IIf(strctMySubject.b2012, "○", "×")
        lblMessage.Text &= vbCrLf & "2011年度（平成23年度）　　　　　 " & IIf(IsExistDataDir(2011, strctMySubject.sDataDir(11)), "○", "×") & "　　　　　" & IIf(strctMySubject.b2011, "○", "×")
        lblMessage.Text &= vbCrLf & "2010年度（平成22年度）　　　　　 " & IIf(IsExistDataDir(2010, strctMySubject.sDataDir(10)), "○", "×") & "　　　　　" & IIf(strctMySubject.b2010, "○", "×")
        lblMessage.Text &= vbCrLf & "2009年度（平成21年度）　　　　　 " & IIf(IsExistDataDir(2009, strctMySubject.sDataDir(9)), "○", "×") & "　　　　　" & IIf(strctMySubject.b2009, "○", "×")
        lblMessage.Text &= vbCrLf & "2008年度（平成20年度）　　　　　 " & IIf(IsExistDataDir(2008, strctMySubject.sDataDir(8)), "○", "×") & "　　　　　" & IIf(strctMySubject.b2008, "○", "×")
        lblMessage.Text &= vbCrLf & "2007年度（平成19年度）　　　　　 " & IIf(IsExistDataDir(2007, strctMySubject.sDataDir(7)), "○", "×") & "　　　　　" & IIf(strctMySubject.b2007, "○", "×")
        lblMessage.Text &= vbCrLf & "2006年度（平成18年度）　　　　　 " & IIf(IsExistDataDir(2006, strctMySubject.sDataDir(6)), "○", "×") & "　　　　　" & IIf(strctMySubject.b2006, "○", "×")
        lblMessage.Text &= vbCrLf & "2005年度（平成17年度）　　　　　 " & IIf(IsExistDataDir(2005, strctMySubject.sDataDir(5)), "○", "×") & "　　　　　" & IIf(strctMySubject.b2005, "○", "×")
        lblMessage.Text &= vbCrLf & "2004年度（平成16年度）　　　　　 " & IIf(IsExistDataDir(2004, strctMySubject.sDataDir(4)), "○", "×") & "　　　　　" & IIf(strctMySubject.b2004, "○", "×")
        lblMessage.Text &= vbCrLf & "2003年度（平成15年度）　　　　　 " & IIf(IsExistDataDir(2003, strctMySubject.sDataDir(3)), "○", "×") & "　　　　　" & IIf(strctMySubject.b2003, "○", "×")
        lblMessage.Text &= vbCrLf & "2002年度（平成14年度）　　　　　 " & IIf(IsExistDataDir(2002, strctMySubject.sDataDir(2)), "○", "×") & "　　　　　" & IIf(strctMySubject.b2002, "○", "×")
        lblMessage.Text &= vbCrLf & "2001年度（平成13年度）　　　　　 " & IIf(IsExistDataDir(2001, strctMySubject.sDataDir(1)), "○", "×") & "　　　　　" & IIf(strctMySubject.b2001, "○", "×")
        lblMessage.Text &= vbCrLf & "2000年度（平成12年度）　　　　　 " & IIf(IsExistDataDir(2000, strctMySubject.sDataDir(0)), "○", "×") & "　　　　　" & IIf(strctMySubject.b2000, "○", "×")

        lblHint.Text = "・Xam2012では2012年度の問題データの参照が可能です" & vbCrLf & _
                       "・Xam2011～2000をお持ちの場合、その問題データをセットアップすることで、" & vbCrLf & _
                       "　その年度の問題データの参照も可能になります"
    End Sub

    Private Sub frmSearchNendo_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        '（[Alt]-F4）

        If bFinished Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub

    '閉じるボタン
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' The write happens only when the box is ticked, and passes False. If it throws, the
            ' Catch returns before bFinished is set, so the dialog stays open.
            If chkDontCare.Checked Then
                Call WriteRegistSearchNendo(False) 'レジストリに書き込み
            End If
            bFinished = True
            Me.Close()
        Catch ex As Exception
            Return
        End Try
    End Sub
    'フォームを閉じてレジストリ設定を起動する
    Private Sub btnConfigNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigNow.Click
        Try
            ' Passes True, unlike btnOK. If the write throws, both flags stay False, so the dialog
            ' stays open and IsConfigNow still returns False.
            Call WriteRegistSearchNendo(True) 'レジストリに書き込み
            pv_bConfigNow = True
            bFinished = True
            Me.Close()
        Catch ex As Exception
            Return
        End Try
    End Sub

    'このメッセージを表示せず、レジストリ設定を起動する
    Private pv_bConfigNow As Boolean = False
    ''' <summary>
    ''' Becomes True only through btnConfigNow and stays False after btnOK.
    ''' </summary>
    Public Function IsConfigNow() As Boolean
        Return pv_bConfigNow
    End Function

End Class
