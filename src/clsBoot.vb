' Startup entry point: it records the running Windows version in pb_enumWindowsPlatformID and
' calls Set_SubjectCode. It then checks two named system-wide mutexes and refuses to start while
' another process holds either one. Last, it takes its own named mutex so that a second copy
' cannot run at the same time. Control then passes to frmMain, which gets the command-line
' arguments through its Tag, and the mutex stays held until that form's message loop ends.
Option Strict Off
Option Explicit On

Public Class clsBoot
    Private Shared mutexObject As System.Threading.Mutex

    <STAThread()> Public Shared Sub main()
        Dim args() As String     'コマンドライン引数格納用
        Dim objOSInfo As OperatingSystem

        'アプリケーションが開始されたときのコマンドライン引数を取得する
        args = System.Environment.GetCommandLineArgs()

        '起動OS取得
        objOSInfo = Environment.OSVersion

        'OS情報初期化
        pb_enumWindowsPlatformID = WindowsPlatformID.OTHER
        ' Only the listed major/minor pairs are recognised, and any other pair keeps the OTHER
        ' value set just above; for example, an NT version of 6.2 matches no Case and stays OTHER.
        Select Case objOSInfo.Platform
            Case PlatformID.Win32Windows
                If objOSInfo.Version.Major = 4 Then
                    Select Case objOSInfo.Version.Minor
                        Case 0
                            pb_enumWindowsPlatformID = WindowsPlatformID.WINDOWS_95
                        Case 10
                            pb_enumWindowsPlatformID = WindowsPlatformID.WINDOWS_98
                        Case 90
                            pb_enumWindowsPlatformID = WindowsPlatformID.WINDOWS_ME
                    End Select
                End If
            Case PlatformID.Win32NT
                If objOSInfo.Version.Major = 4 Then
                    pb_enumWindowsPlatformID = WindowsPlatformID.WINDOWS_NT4
                ElseIf objOSInfo.Version.Major = 5 Then
                    Select Case objOSInfo.Version.Minor
                        Case 0
                            pb_enumWindowsPlatformID = WindowsPlatformID.WINDOWS_2000
                        Case 1
                            pb_enumWindowsPlatformID = WindowsPlatformID.WINDOWS_XP
                        Case 2
                            pb_enumWindowsPlatformID = WindowsPlatformID.WINDOWS_SERVER2003
                    End Select
                ElseIf objOSInfo.Version.Major = 6 Then
                    Select Case objOSInfo.Version.Minor
                        Case 0
                            pb_enumWindowsPlatformID = WindowsPlatformID.WINDOWS_VISTA
                        Case 1
                            pb_enumWindowsPlatformID = WindowsPlatformID.WINDOWS_7
                    End Select
                End If
        End Select

        'DB再構築.exeで使用する科目コードを取得
        Set_SubjectCode()

        ' データベース再構築中か確認する
        Dim DB_mutex As System.Threading.Mutex
        Try
            ' If the named mutex already exists but cannot be opened, the constructor throws, and
            ' this is treated the same as the mutex being held.
            DB_mutex = New System.Threading.Mutex(False, "Global\Xam2012RebuildDB2.exe")
        Catch eMutex As System.ApplicationException
            MsgBox("データベース再構築プログラムの起動中はデータベース再構築を行うことができません。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        Catch eAccess As System.UnauthorizedAccessException
            MsgBox("データベース再構築プログラムの起動中はデータベース再構築を行うことができません。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End Try
        ' WaitOne with a zero timeout tries to take the mutex without blocking; success means no
        ' other process owns it, so it is released at once because it is only being tested.
        If DB_mutex.WaitOne(0, False) = True Then
            DB_mutex.ReleaseMutex()
        Else
            MsgBox("データベース再構築プログラムの起動中はデータベース再構築を行うことができません。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End If
        DB_mutex.Close()

        ' Webアップデート中か確認する
        Dim UD_mutex As System.Threading.Mutex
        Try
            UD_mutex = New System.Threading.Mutex(False, "Global\WebUpdate")
        Catch eMutex As System.ApplicationException
            MsgBox("Webアップデートの起動中はデータベース再構築を行うことができません。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        Catch eAccess As System.UnauthorizedAccessException
            MsgBox("Webアップデートの起動中はデータベース再構築を行うことができません。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End Try
        If UD_mutex.WaitOne(0, False) = True Then
            UD_mutex.ReleaseMutex()
        Else
            MsgBox("Webアップデートの起動中はデータベース再構築を行うことができません。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End If
        UD_mutex.Close()

        Dim str_mutexName As String
        str_mutexName = "Global\Xam2012P"
        Try
            ' Unlike the two test mutexes, this one is kept in a shared field and owned for the
            ' whole run of the form.
            mutexObject = New System.Threading.Mutex(False, str_mutexName)
        Catch eMutex As System.ApplicationException
            MsgBox("Xam2012" & strctMySubject.sSubjectNameJP & "は２つ同時には起動できません。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        Catch eAccess As System.UnauthorizedAccessException
            MsgBox("Xam2012" & strctMySubject.sSubjectNameJP & "は２つ同時には起動できません。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End Try

        If mutexObject.WaitOne(0, False) = True Then
            Dim fmMain As New Xam12P_S.frmMain
            fmMain.Tag = ""
            ' Element 0 is the program path, so only the later arguments are joined, each trimmed
            ' and preceded by a space; for example, {exe, "a", " b"} gives a Tag of " a b", and
            ' with no extra arguments Tag stays "".
            If 0 < args.GetUpperBound(0) Then
                For iCnt As Integer = LBound(args) + 1 To UBound(args)
                    fmMain.Tag &= " " & Trim(args(iCnt))
                Next
            End If

            fmMain.Visible = False
            System.Windows.Forms.Application.EnableVisualStyles()
            ' Exceptions from the message loop are swallowed so that the code after it still runs
            ' and releases the mutex.
            Try
                System.Windows.Forms.Application.Run(fmMain)
            Catch ex As Exception
            End Try
            fmMain.Close()
            fmMain = Nothing

            mutexObject.ReleaseMutex()
        Else
            MsgBox("Xam2012" & strctMySubject.sSubjectNameJP & "は２つ同時には起動できません。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End If
        mutexObject.Close()
    End Sub
End Class
