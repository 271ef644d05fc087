''' <summary>
''' Shows an about dialog: on load it fills labels from the shared strctMySubject fields and the
''' assembly version, and the OK button closes it.
''' </summary>
Public Class frmVersion

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub frmVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblSubject.Text = "Xam2012 " + strctMySubject.sSubjectNameJP
        picDemo.Visible = False
        picNormal.Visible = True

        lblVersion.Text = "Ver " + My.Application.Info.Version.ToString
        lblCopyright.Text = "Copyright(C)1995-2012" & vbCrLf & "Sample Learning Co." & vbCrLf & "Allright reserved."

        lblName.Text = strctMySubject.sUserName
        lblHoujin.Text = strctMySubject.sCompanyName
        ' A blank or whitespace-only serial key shows the Japanese "unregistered" text; otherwise
        ' the trimmed key is shown.
        lblSerial.Text = IIf(Not "" = Trim(strctMySubject.sSerialKey), _
                             Trim(strctMySubject.sSerialKey), _
                             "未登録")

        ' The notice's paragraphs are separated by two newlines, giving one blank line between
        ' them.
        Dim sCuation As String = ""
        sCuation &= "本製品は著作権により保護されていますので、許諾契約の範囲外で製品のすべてまたは一部を他人に譲渡・販売・複製したり"
        sCuation &= "ネットワーク上でご使用になることはできません。"
        sCuation &= vbNewLine
        sCuation &= vbNewLine
        sCuation &= "本製品はテスト作成や教材研究等のための教師用ソフトであり、コンピュータ室などで生徒向けにはご利用になれません。"
        sCuation &= vbNewLine
        sCuation &= vbNewLine
        sCuation &= "その他、使用条件などについては、製品CD-ROMパッケージ裏面か、PDFマニュアル内のソフトウェア使用許諾契約をご覧ください。"
        sCuation &= ""

        lblCoution.Text = sCuation

    End Sub
End Class
