' Handles the help menu and a few tray and edit actions. Most help items hand a local HTML or PDF
' file, or a web address, to the shell through Process.Start, or open a modal dialog. The
' system-information item builds a Shift-JIS text report on the desktop: it empties the file once,
' then appends sections in a fixed order, some written here and some by helper command scripts
' that append to the same file. Test creation counts the checked rows in the tray grid dgWel,
' copies them into the shared array pb_sTblLinkData sized from pb_sMappingNameTbl1, and then runs
' the wizard and the history refresh. Clearing the tray rebinds dgWel to a new empty table with
' the same column layout.
Option Strict Off
Option Explicit On
Imports System
Imports System.IO
Imports System.Text
Imports System.Management

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '**********************************************************************
    ' ヘルプ
    '       はじめにを開く(A)
    '********************************************************************** 
    Private Sub MenuHAtFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHAtFirst.Click
        ' The inner Catch takes every exception from building the path or starting it, so the
        ' outer Catch is reached only if the inner handler itself throws.
        Try
            Try
                Dim path As String = Application.StartupPath & "\HtmlFiles\first.htm"
                ' Starting a file path opens it in whatever program the shell associates with
                ' .htm; a missing file makes Process.Start throw, which shows the not-found
                ' message.
                System.Diagnostics.Process.Start(path)
            Catch ex As Exception
                MessageBox.Show("はじめにファイル(first.htm)が見つかりません", "エラー", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        Catch ex2 As Exception
            ' Err.Number and Err.Description report the exception caught by this Catch through the
            ' Visual Basic Err object.
            MessageBox.Show("(btnFirst_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    '********************************************************************** 
    '       操作方法(K)
    '********************************************************************** 
    Private Sub MenuHTut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHTut.Click
        Try
            Try
                Dim path As String = Application.StartupPath & "\HtmlFiles\tutorial\index.htm"
                System.Diagnostics.Process.Start(path)
            Catch ex As Exception
                MessageBox.Show("操作方法が見つかりません", "エラー", MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
            End Try
        Catch ex2 As Exception
            MessageBox.Show("(btnPDFManual_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    '********************************************************************** 
    '       PDFマニュアル(Cure for Emergency!(P))
    '********************************************************************** 
    Private Sub MenuHPDFManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHPDFManual.Click
        Try
            Try
                Dim path As String = Application.StartupPath & "\ManualXam12.pdf"
                ' Dir returns an empty string when no file matches, so each check falls back to
                ' the next lower-numbered manual. If only ManualXam10.pdf exists, the checks for
                ' 12 and 11 fail, path becomes ...10.pdf, and every later check finds a file and
                ' keeps it.
                If Dir(path) = "" Then
                    path = Application.StartupPath & "\ManualXam11.pdf"
                End If
                If Dir(path) = "" Then
                    path = Application.StartupPath & "\ManualXam10.pdf"
                End If
                If Dir(path) = "" Then
                    path = Application.StartupPath & "\ManualXam09.pdf"
                End If
                If Dir(path) = "" Then
                    path = Application.StartupPath & "\ManualXam08.pdf"
                End If
                If Dir(path) = "" Then
                    path = Application.StartupPath & "\ManualXam07.pdf"
                End If
                If Dir(path) = "" Then
                    path = Application.StartupPath & "\ManualXam06.pdf"
                End If
                If Dir(path) = "" Then
                    path = Application.StartupPath & "\ManualXam05.pdf"
                End If
                If Dir(path) = "" Then
                    path = Application.StartupPath & "\ManualXam04.pdf"
                End If

                ' If none of the names exist, path ends as ManualXam04.pdf, Process.Start throws,
                ' and the not-found message is shown.
                System.Diagnostics.Process.Start(path)
            Catch ex As Exception
                MessageBox.Show("マニュアル(PDF)が見つかりません", "エラー", MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
            End Try
        Catch ex2 As Exception
            MessageBox.Show("(btnPDFManual_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    '********************************************************************** 
    '       サポ(D)
    '********************************************************************** 
    Private Sub MenuHSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHSupport.Click
        Try
            ' Moves focus to the hidden txtDummy and pumps messages so the focus change is
            ' processed before the browser takes over, the same step DelFocus performs.
            Me.ActiveControl = txtDummy
            System.Windows.Forms.Application.DoEvents()
            ' Handing an address to Process.Start opens it in the default browser; a failure is
            ' reported with the Err number and description.
            System.Diagnostics.Process.Start("http://www.maker.example/support/Xam2012/index.htm")

        Catch ex As Exception
            MessageBox.Show("frmMenu:MenuHSupport_Click：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    '********************************************************************** 
    '       ユーザーページ(O)
    '********************************************************************** 
    Private Sub MenuHUserPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHUserPage.Click
        Try
            Me.ActiveControl = txtDummy
            System.Windows.Forms.Application.DoEvents()
            System.Diagnostics.Process.Start("http://www.maker.example/support/Xam2012/faq.htm")

        Catch ex As Exception
            MessageBox.Show("frmMenu:MenuHUserPage_Click：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    '********************************************************************** 
    '       システム情報(s)
    '********************************************************************** 
    Private Sub MenuHSystemInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHSystemInfo.Click
        ' Cancel returns before anything is written, so no report file is created or overwritten.
        If DialogResult.Cancel = MessageBox.Show("システム情報を取得しますか？" & vbCrLf & vbCrLf & _
                                                 "プログラムの動作に問題がある場合、システム情報をサポートに送ることにより問題解決の役に立つ場合があります。", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) Then
            Exit Sub
        End If
        Try
            Try

                '■■レジストリ■■
                '■■ＣＰＵ■■
                '■■物理ドライブ■■
                Dim Procx As Process

                Dim cmdFile As String
                ' The report goes to a fixed file name on the desktop, so each run replaces the
                ' previous report.
                Dim FILE_NAME As String = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\Xam2012システム情報.txt"
                Me.Cursor = Cursors.WaitCursor

                ' This is the only writer opened with append False, which empties any earlier
                ' report. Every later section reopens the file with append True and closes it in a
                ' Using block, so the file is closed before the external scripts append to it.
                Using f As StreamWriter = New StreamWriter(FILE_NAME, _
                                                           False, Encoding.GetEncoding("shift_jis"))
                    f.Write(Now.ToString & vbCrLf & vbCrLf)
                End Using

                Dim appWord As Object
                Dim MMS As Management.ManagementObjectSearcher 'CPU情報
                Dim MO As Management.ManagementObject
                Dim os As OperatingSystem
                Dim str As String

                '-------------------
                '■■OS■■
                os = Environment.OSVersion()

                str = "■OS" & vbCrLf
                str &= os.VersionString & vbCrLf & vbCrLf

                Using f As StreamWriter = New StreamWriter(FILE_NAME, _
                                                           True, Encoding.GetEncoding("shift_jis"))
                    f.Write(str)
                End Using

                '-------------------
                '■■windows update一覧■■

                Dim str2 As String

                cmdFile = System.Windows.Forms.Application.StartupPath & "\getdnfwv.cmd"
                ' The argument string redirects the script's output to append to the report. The
                ' window is hidden, and WaitForExit keeps the script's output ahead of the next
                ' section and stops two writers from using the file at once.
                Procx = System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(cmdFile, ">> """ & FILE_NAME & """") With {.WindowStyle = ProcessWindowStyle.Hidden})
                Procx.WaitForExit()

                cmdFile = System.Windows.Forms.Application.StartupPath & "\getiev.cmd"
                ' Same pattern as the previous script; the two outputs appear in the report in the
                ' order the scripts run.
                Procx = System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(cmdFile, ">> """ & FILE_NAME & """") With {.WindowStyle = ProcessWindowStyle.Hidden})
                Procx.WaitForExit()
                '-------------------

                '■■MS office■■
                '-------------------

                str2 = "■Word" & vbCrLf

                '-------------------
                Try
                    'Wordのバージョンとビルドを取得
                    appWord = CreateObject("Word.Application")
                    ' Version and Build are read through late binding, which Option Strict Off
                    ' allows; if the COM object cannot be created or read, the Catch records the
                    ' not-installed marker instead.
                    str2 &= "Version:" & appWord.Version.ToString & vbCrLf
                    str2 &= "Build:" & appWord.Build.ToString & vbCrLf
                    'Wordを終了する
                    appWord.Quit()
                Catch
                    str2 &= "未インストール" & vbCrLf
                End Try
                ' Releases the reference whether or not creation succeeded.
                appWord = Nothing
                '-------------------


                str2 &= vbCrLf

                Using f As StreamWriter = New StreamWriter(FILE_NAME, _
                                                           True, Encoding.GetEncoding("shift_jis"))
                    f.Write(str2)
                End Using
                '-------------------
                '■■CPU情報■■

                '■CPU
                str = "■CPU" & vbCrLf

                '-------------------

                MMS = New Management.ManagementObjectSearcher("SELECT * FROM Win32_Processor")
                ' Adds one block of four properties for each processor instance the WMI query
                ' returns. Only ExtClock gets an MHz suffix; MaxClockSpeed is written as a bare
                ' number.
                For Each MO In MMS.Get()
                    str &= "CreationClassName:" & MO("CreationClassName") & vbCrLf
                    str &= "MaxClockSpeed:" & MO("MaxClockSpeed") & vbCrLf
                    str &= "ExtClock:" & MO("ExtClock") & "MHz" & vbCrLf
                    str &= "Caption:" & MO("Caption") & vbCrLf
                Next

                '-------------------
                str &= vbCrLf

                Using f As StreamWriter = New StreamWriter(FILE_NAME, _
                                                           True, Encoding.GetEncoding("shift_jis"))
                    f.Write(str)
                End Using

                '-------------------
                '■物理メモリ■
                str = "■メモリ" & vbCrLf

                '-------------------

                str &= "合計物理メモリ:" & My.Computer.Info.TotalPhysicalMemory & "バイト" & vbCrLf
                ' All four memory figures are written as raw byte counts, with no unit conversion.
                str &= "利用可能物理メモリ:" & My.Computer.Info.AvailablePhysicalMemory & "バイト" & vbCrLf
                str &= "合計仮想メモリ:" & My.Computer.Info.TotalVirtualMemory & "バイト" & vbCrLf
                str &= "利用可能仮想メモリ:" & My.Computer.Info.AvailableVirtualMemory & "バイト" & vbCrLf

                str &= vbCrLf

                Using f As StreamWriter = New StreamWriter(FILE_NAME, _
                                                           True, Encoding.GetEncoding("shift_jis"))
                    f.Write(str)
                End Using

                '-------------------
                'ディスク情報

                Dim local_drives As String

                '-------------------
                local_drives = "■ディスク" & vbCrLf
                Dim di As IO.DriveInfo
                Dim di2

                ' Each drive gets one tab-separated line. A drive that is not ready, such as an
                ' empty removable drive, gets only its name and "Not Ready", because reading its
                ' format or sizes would throw.
                For Each di In IO.DriveInfo.GetDrives()
                    local_drives &= di.Name
                    If di.IsReady Then
                        ' A second DriveInfo is built from just the drive letter and used for the
                        ' three size values; all sizes are in bytes.
                        di2 = New IO.DriveInfo(di.Name.Substring(0, 1))
                        local_drives &= vbTab & di.DriveFormat & vbTab & di.DriveType.ToString & vbTab & di.VolumeLabel & vbTab & _
                            "容量:" & di2.TotalSize & vbTab & "空き容量:" & di2.TotalFreeSpace & vbTab & "ユーザの空き容量:" & di2.AvailableFreeSpace
                    Else
                        local_drives &= vbTab & "Not Ready"
                    End If
                    local_drives &= vbCrLf
                Next

                local_drives &= vbCrLf

                Using f As StreamWriter = New StreamWriter(FILE_NAME, _
                                                           True, Encoding.GetEncoding("shift_jis"))
                    f.Write(local_drives)
                End Using

                ' The shared platform flag picks the XP-specific registry script; every other
                ' platform uses the general script.
                If pb_enumWindowsPlatformID = WindowsPlatformID.WINDOWS_XP Then
                    cmdFile = System.Windows.Forms.Application.StartupPath & "\getregxp.cmd"
                Else
                    cmdFile = System.Windows.Forms.Application.StartupPath & "\getreg.cmd"
                End If
                ' The registry dump is the last section and is appended after all in-process
                ' sections are closed; waiting for it ensures the file is complete before the
                ' success message says so.
                Procx = System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(cmdFile, ">> """ & FILE_NAME & """") With {.WindowStyle = ProcessWindowStyle.Hidden})
                Procx.WaitForExit()

                ' Restores the cursor and pumps messages so the form repaints and regains focus
                ' before the modal message appears.
                Me.Cursor = Cursors.Default
                Application.DoEvents()
                Me.Focus()
                Application.DoEvents()

                MessageBox.Show("システム情報を取得しました。" & vbCrLf & vbCrLf & _
                                "デスクトップに作成された「Xam2012システム情報」というファイルをメールに添付してお送りください。", _
                                "メッセージ", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                ' The wait cursor was set inside the Try, so each Catch resets it; otherwise it
                ' would stay after an error.
                Me.Cursor = Cursors.Default
                MessageBox.Show("システム情報を取得できません", "エラー", MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
            End Try
        Catch ex2 As Exception
            ' Same reset for the outer handler, which is reached only if the inner Catch itself
            ' throws.
            Me.Cursor = Cursors.Default
            MessageBox.Show("(MenuHSystemInfo_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try

    End Sub

    '********************************************************************** 
    '       使用者登録(u)
    '********************************************************************** 
    Private Sub MenuHUserRegist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHUserRegist.Click
        ' Same nested-Try pattern as the first-steps page: the inner Catch reports a missing or
        ' unopenable regist.htm.
        Try
            Try
                Dim path As String = Application.StartupPath & "\HtmlFiles\regist.htm"
                System.Diagnostics.Process.Start(path)
            Catch ex As Exception
                MessageBox.Show("regist.htmが見つかりません", "エラー", MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
            End Try
        Catch ex2 As Exception
            MessageBox.Show("(MenuHUserRegist_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    '********************************************************************** 
    '       製品登録(T)
    '********************************************************************** 
    Private Sub MenuHSoftwareRegist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHSoftwareRegist.Click
        Try
            ' Same focus step as the other web-page items, then the registration page opens in the
            ' default browser.
            Me.ActiveControl = txtDummy
            System.Windows.Forms.Application.DoEvents()
            System.Diagnostics.Process.Start("https://www.maker.example/support/reg/index.htm")
        Catch ex As Exception
            MessageBox.Show("frmMenu:MenuHSoftwareRegist_Click：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    '********************************************************************** 
    '       登録及び解除(N)
    '********************************************************************** 
    Private Sub MenuHUserKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHUserKey.Click
        ' The registration dialog is shown modally. Set_SubjectCode runs only after it closes, so
        ' it sees any registration change made in the dialog.
        Dim lFrm As New frmUsrRegist    '登録状況を確認する
        Try
            lFrm.ShowDialog()

            Set_SubjectCode()   '教科コード設定


        Catch ex As Exception
            MessageBox.Show("(MenuHUserKey_Click)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    '********************************************************************** 
    '       バージョン情報(A)
    '********************************************************************** 
    Private Sub MenuHVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHVersion.Click
        ' Modal version dialog; control returns here only after it is closed.
        Dim frmV As New frmVersion
        frmV.ShowDialog()

    End Sub

    '**********************************************************************
    ' F10＆フォーカス無し時、タブコントロールに当たり判定が出るので、
    '　手当する処理
    '**********************************************************************
    Private Sub DelFocus()
        ' Puts focus on the hidden txtDummy and pumps messages so the focus change takes effect at
        ' once.
        txtDummy.Focus()
        Application.DoEvents()
    End Sub

    'テスト印刷
    Private Sub btnMakeTest_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMakeTest.Click
        ' Plays the click sound before the checks, so it sounds even when OpenMakeTest exits with
        ' an error message.
        Call PlaySound("Type.wav")

        OpenMakeTest()
    End Sub

    '-------------------------
    '   処理一環
    '-------------------------
    Private Sub OpenMakeTest()

        Dim frmMak As New frmMakeTestWiz        '作成ウィザード
        Dim ds As DataSet                       '作成対象データセット
        Dim i, j As Integer
        Dim iCheckedCount As Integer

        ' Reads the rows straight from the DataSet and table that dgWel is bound to.
        ds = DirectCast(dgWel.DataSource, DataSet)              'データセット取得
        Dim dt As DataTable = ds.Tables(dgWel.DataMember)      'データテーブル指定

        Me.ActiveControl = txtDummy
        Application.DoEvents()

        Dim result As Integer
        ' The row count from GetRecordsCount is the bound for both loops below, so it must match
        ' the number of rows in dt.
        result = Me.GetRecordsCount(dgWel)

        Select Case result
            Case 0 'データ無し
                MsgBox("作成する問題をテストトレイに追加してください。", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "エラー")
                Exit Sub
            Case Else

        End Select

        iCheckedCount = 0

        '列チェックがあるか　Ver.1.4
        With dt
            ' Column 0 is the Boolean check column that btnClearAll creates; each row that has it
            ' set is counted.
            For j = 0 To (result - 1) Step 1
                If .Rows(j).Item(0) = True Then
                    iCheckedCount = iCheckedCount + 1
                End If
            Next j
        End With

        If iCheckedCount = 0 Then
            MsgBox("チェックが１つもつけられていません。", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "エラー")
            Exit Sub
        End If

        ' Decides by checked count: 1 to 20 go straight on; 21 to 99 open the warning dialog, for
        ' example 25 checked rows show it and IsMakeTest returning False stops here; 100 or more
        ' are refused.
        If 20 < iCheckedCount And iCheckedCount < 100 Then
            Dim frmAlertMkTest As frmAlertMakeTest
            'テスト数がおおい場合、ページ数が増えて、紙の無駄なのと、
            '作問の効率化を図る為
            frmAlertMkTest = New frmAlertMakeTest
            frmAlertMkTest.ShowDialog()
            'キャンセルが押されれば、抜ける
            If frmAlertMkTest.IsMakeTest() = False Then
                Exit Sub
            End If
        ElseIf 100 <= iCheckedCount Then
            MsgBox("一度に100問以上のテスト作成はできません。" & vbCrLf & _
                   "テスト作成の問題数を減らしてください。", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "エラー")
            Exit Sub
        End If

        ' One row per checked item, and one column per mapped name after the check column. With 10
        ' names (indices 0 to 9), UBound is 9, so the second dimension runs 0 to 8 and takes nine
        ' cells.
        ReDim pb_sTblLinkData(iCheckedCount - 1, UBound(pb_sMappingNameTbl1) - 1)

        ' iCheckedCount is reused as the write index. This pass must pick exactly the rows the counting
        ' pass found, or the array is overrun or left with empty rows.
        iCheckedCount = 0

        '作成対象問題をpb_sTblLinkDataに格納
        'KETANがチェックが付いていれば格納
        With dt
            For j = 0 To (result - 1) Step 1
                If .Rows(j).Item(LBound(pb_sMappingNameTbl1)) = True Then
                    For i = LBound(pb_sTblLinkData, 2) To UBound(pb_sTblLinkData, 2) Step 1
                        ' The offset i + 1 skips the check column, so array column 0 takes row
                        ' item 1; concatenating "" stores each cell as a String.
                        pb_sTblLinkData(iCheckedCount, i) = .Rows(j).Item(i + 1) & ""
                    Next i
                    iCheckedCount = iCheckedCount + 1
                End If
            Next j
        End With

        ' The wizard opens only after the array is filled; SetHistoryTree runs after the wizard
        ' closes.
        Call frmMak.ShowDialog()

        'テスト履歴登録
        Call SetHistoryTree()
    End Sub

    '********************************************************************** 
    '       すべてクリア(&A)
    '       Alt+A
    '********************************************************************** 
    Private Sub btnClearAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClearAll.Click
        Dim ds As New DataSet("データセット２")
        Dim dt As DataTable
        Dim i As Integer

        ' An empty tray returns at once, with no sound and no prompt.
        If GetRecordsCount(dgWel) < 1 Then Exit Sub        'グリッドになにもなければ抜ける
        'フォーカス移動　Ver.1.4
        Me.ActiveControl = txtDummy
        Application.DoEvents()

        Try
            '音
            Call PlaySound("Click4.wav")

            'メセージボックス表示
            Select Case MsgBox("トレイにある問題を削除しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "確認")
                Case MsgBoxResult.No
                    Exit Sub
            End Select

            ' The new table repeats the tray layout: column 0 is Boolean for the check and every
            ' other mapped name is a String column, the shape OpenMakeTest reads.
            dt = ds.Tables.Add("t_Wel") 'データテーブルの追加

            For i = LBound(pb_sMappingNameTbl1) To UBound(pb_sMappingNameTbl1) Step 1
                If i = 0 Then
                    dt.Columns.Add(pb_sMappingNameTbl1(i), Type.GetType("System.Boolean"))
                Else
                    dt.Columns.Add(pb_sMappingNameTbl1(i), Type.GetType("System.String"))
                End If
            Next i
            ' Clearing works by binding the grid to this new empty table, not by deleting rows;
            ' the old DataSet is no longer referenced by the grid.
            dgWel.SetDataBinding(ds, "t_Wel")    'データセットとバインド
            ' Sets the active-grid indicator to 1 before grdResultActive, which updates the delete
            ' button.
            pv_iActiveGrid = 1
            Call grdResultActive()  '削除ボタン制御
        Catch ex As Exception
            MessageBox.Show("frmMain:btnClearAll_Click：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    '**********************************************************************
    '       移動(&S)                                       
    '**********************************************************************
    Private Sub MenuESearchCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuESearchCommand.Click
        Call ControlHistory()
    End Sub

    '**********************************************************************
    '       プレビュー(&P) 
    '**********************************************************************
    Private Sub MenuEPreView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEPreView.Click
        Call ControlPreview()
    End Sub

    '**********************************************************************
    '       拡大 / 縮小(&Z) 
    '       Alt+Z
    '**********************************************************************
    Private Sub MenuEMaxMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEMaxMin.Click
        ' Layout is suspended so the visibility toggle and the resize are laid out once.
        ' ResumeLayout sits after the Try, so it runs even if an error is shown.
        Me.SuspendLayout()

        Try
            ' Each call flips the preview tab control, so repeated clicks alternate between the
            ' two states.
            TabCtrPreview.Visible = Not TabCtrPreview.Visible

            ' The preview area is resized after the visibility changes, so the new layout uses the
            ' updated state.
            Call ResizePreviewArea()

            With btnSizeKaniHyouji
                If TabCtrPreview.Visible Then
                    ' While the preview tabs are visible, the button shows image 1 with the
                    ' TIPS_KANIMIN tooltip; when they are hidden, it shows image 0 with
                    ' TIPS_KANIMAX.
                    .BackgroundImage = imgSizeKaniHyouji.Images(1)
                    ToolTip1.SetToolTip(btnSizeKaniHyouji, TIPS_KANIMIN)
                Else
                    .BackgroundImage = imgSizeKaniHyouji.Images(0)
                    ToolTip1.SetToolTip(btnSizeKaniHyouji, TIPS_KANIMAX)
                End If

            End With
        Catch ex As Exception
            MessageBox.Show("frmMain:MenuEMaxMin_Click：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.ResumeLayout()

    End Sub

End Class
