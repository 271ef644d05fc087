' Runs the main form's start-up and its everyday menu events. Load first makes sure the newest
' data folder can be reached, then warns about unreadable years and loads two marker names from
' the database. It then builds the SQL, fills the result grid, seeds the search history, adjusts
' the layout and finally opens the option, registration and year dialogs when their flags ask for
' them. Activated does a one-time set-up on its first call and re-enables the year check boxes on
' every call. Resize and its helpers keep the panel heights in proportion. State is shared through
' strctMySubject and the pv_/pb_ fields, and the splash form pv_frmStartUp is set to Nothing each
' time it closes so that later checks skip it.
Option Explicit On 

Imports DataGridExLib
Imports System.Data.OleDb
Imports System.IO
Imports System.ComponentModel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Method (Event) "
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set when any year's data cannot be referenced, so the option dialog is opened at the end
        ' of Load, after the main form is already visible.
        Dim bOptionDispFlg As Boolean = False
        Dim frmDataRefNow As frmDataRef
        Dim iRet As Integer
        Dim sErrMsg As String = ""
        Dim sDataDrv As String
        Try
            'ソースが置かれているドライブ等によってデータのカレントパスが存在しないケースがあり
            'この場合はユーザが指定したフォルダへのカレントパスが実行開始するまで続く。
            If "" <> Trim(strctMySubject.sDataDir(12)) Then
                ' The splash form is closed before the modal locate dialog below can appear, and
                ' set to Nothing so the later close checks skip it.
                If Not pv_frmStartUp Is Nothing Then
                    pv_frmStartUp.Close()
                    pv_frmStartUp = Nothing
                End If
                ' The existence check only runs when the newest data folder sits on the same drive
                ' letter as the source folder (first characters compared); any other drive skips
                ' it.
                If Microsoft.VisualBasic.Left(strctMySubject.sDataDir(12), 1) = Microsoft.VisualBasic.Left(strctMySubject.sSourceDir, 1) Then
                    ' The loop ends when the folder exists, when the dialog returns 2 or 3, or
                    ' when the root volume label starts with the eight-character prefix below; any
                    ' other result shows the dialog again.
                    Do While Not Directory.Exists(strctMySubject.sDataDir(12))
                        frmDataRefNow = New frmDataRef
                        With frmDataRefNow
                            .pb_sCDROM = "Xam2012" & strctMySubject.sSubjectNameJP
                            .ShowDialog(Me)
                            iRet = .pb_sResult
                        End With
                        frmDataRefNow = Nothing
                        ' Result 2 accepts a missing folder and carries on; result 3 closes the
                        ' form, and End then stops the whole process at once.
                        If iRet = 2 Then
                            Exit Do
                        ElseIf iRet = 3 Then
                            Me.Close()
                            End
                        End If
                        ' Dir with the Volume attribute returns the label of the data folder's
                        ' root drive. A label shorter than eight characters fails the length test
                        ' and never matches.
                        sDataDrv = FileSystem.Dir(Directory.GetDirectoryRoot(strctMySubject.sDataDir(12)), FileAttribute.Volume)
                        If 8 <= sDataDrv.Length AndAlso Microsoft.VisualBasic.Left(sDataDrv, 8) = "XAM12P_S" Then Exit Do
                    Loop
                End If
            End If

            ' Each pb_bRefNone flag that is set adds one indented line naming its year, newest
            ' first, so any missing years are listed in a single warning.
            If pb_bRefNone2012 Then
                sErrMsg &= "　" & "2012年度" & vbCrLf
            End If
            If pb_bRefNone2011 Then
                sErrMsg &= "　" & "2011年度" & vbCrLf
            End If
            If pb_bRefNone2010 Then
                sErrMsg &= "　" & "2010年度" & vbCrLf
            End If
            If pb_bRefNone2009 Then
                sErrMsg &= "　" & "2009年度" & vbCrLf
            End If
            If pb_bRefNone2008 Then
                sErrMsg &= "　" & "2008年度" & vbCrLf
            End If
            If pb_bRefNone2007 Then
                sErrMsg &= "　" & "2007年度" & vbCrLf
            End If
            If pb_bRefNone2006 Then
                sErrMsg &= "　" & "2006年度" & vbCrLf
            End If
            If pb_bRefNone2005 Then
                sErrMsg &= "　" & "2005年度" & vbCrLf
            End If
            If pb_bRefNone2004 Then
                sErrMsg &= "　" & "2004年度" & vbCrLf
            End If
            If pb_bRefNone2003 Then
                sErrMsg &= "　" & "2003年度" & vbCrLf
            End If
            If pb_bRefNone2002 Then
                sErrMsg &= "　" & "2002年度" & vbCrLf
            End If
            If pb_bRefNone2001 Then
                sErrMsg &= "　" & "2001年度" & vbCrLf
            End If
            If pb_bRefNone2000 Then
                sErrMsg &= "　" & "2000年度" & vbCrLf
            End If
            If "" <> sErrMsg Then
                MsgBox("次の年度の問題データを参照できません。" & vbCrLf & sErrMsg & vbCrLf & _
                       "「ツール」→「オプション」→「データフォルダ」から該当年度のデータの参照先を確認し再設定してください。", MsgBoxStyle.Exclamation, "エラー")
                bOptionDispFlg = True
            End If
            ' The database file name is set only when no index file path has been assigned yet, so
            ' an earlier setting is kept.
            If IsNothing(pb_sIndexFilePath) Then
                SetDBFileName()
            End If

            PanelLeftBtm.Dock = DockStyle.Fill
            Me.Text = "Xam2012 " & strctMySubject.sSubjectNameJP
            lblCopyright.Text = "Copyright(C)1995-2012 PrivaRix. Inc."
            lblCopyright2.Text = lblCopyright.Text
            'パネル類
            PanelRight.Visible = True

            'メニュー
            MenuEPreView.Checked = True
            MenuESearchCommand.Checked = True
            'メニュー"ツール"の状態
            MenuTInstData.Enabled = (strctMySubject.sUserLevel = "admin")
            MenuTWebUpdate.Enabled = (strctMySubject.sUserLevel = "admin")
            MenuTRebuildDB.Enabled = strctMySubject.sUserLevel = "admin" And True
            'メニュー"ヘルプ"の状態
            MenuHSystemInfo.Enabled = True

            'イメージ
            'キーワード検索チェックボタン
            btnPreviewControl.ImageIndex = 0
            btnHistoryControl.ImageIndex = 0
            btnSizeKaniHyouji.BackgroundImage = imgSizeKaniHyouji.Images(0)
            btnLockKaniHyouji.BackgroundImage = imgLockText.Images(0)
            btnLockBikou.BackgroundImage = imgLockText.Images(0)
            btnLockMemo.BackgroundImage = imgLockText.Images(0)
            'RichTextBox
            rtxtKaniHyouji.LanguageOption = RichTextBoxLanguageOptions.UIFonts

            'マウスホバー時にヒントを表示
            SetToolTips()

            ' Both grids are configured before InitSQL and GetRecords fill dgResult.
            SetDataGrid1()
            SetDataGrid2()

            'ツリービュー
            InitSearchTree()
            'ツリービューの描画を制御するため。
            pv_iSearchTreeBaseHeight = PanelSearchTreeBase.Height

            '日付順 初期値
            rdoHidukeJun.Checked = True

            Dim sResult As String
            ' Each marker lookup returns text only when its table has no rows. That text is shown,
            ' but Load continues either way.
            sResult = Set_Hensyu_Exist_String()
            If sResult <> "" Then
                System.Windows.Forms.MessageBox.Show(sResult)
            End If
            sResult = Set_Kaitou_Exist_String()
            If sResult <> "" Then
                System.Windows.Forms.MessageBox.Show(sResult)
            End If
            'ＳＱＬ文作成
            Call InitSQL()
            'データベースの検索
            iRet = GetRecords(dgResult)

            'グリッドに表示
            Application.DoEvents()
            ' Only the row count label is refreshed here; DoEvents lets pending messages run after
            ' the grid was filled.
            ShowRecords()

            'ヒットしたレコード件数が0件ならば、起動中画面を閉じてメッセージを表示
            If iRet = 0 Then
                If Not pv_frmStartUp Is Nothing Then
                    pv_frmStartUp.Close()
                    pv_frmStartUp = Nothing
                End If
                MessageBox.Show("該当するデータが１件もありません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            'キーワード検索・条件入力
            'frmMain 初回時だけヒストリーに加える
            pb_iSearchTreeIndex = -1
            ' AddSQLhistory runs while the tree index is -1, which records the first query. The
            ' index is then set to 0 before the history tree is built from it.
            AddSQLhistory()
            pb_iSearchTreeIndex = 0
            SetHistoryTree()
            tvHistory.Scrollable = True
            tvHistory.ExpandAll()
            tvHistory.CollapseAll()

            'キーワード検索を行うたびに動詞、系統、領域のリストを更新するから。
            SetKeitouWord()
            SetGyouWord()
            SetChiikiWord()
            SetDaibunruiWord()

            '前件ボタン ボタンの状態を設定
            SetPreViewEnable()

            ' Hides the subject selection group and moves the controls below it up. It runs once,
            ' because each call would shift everything again.
            SetKamokuSentaku()

            '一時的にOff
            MenuFOpenIchitaro.Enabled = False
            ' Sound playback and its menu stay hidden and disabled, and non-admin users lose the
            ' user key menu.
            btnListenSound.Visible = False
            MenuEOpenSound.Enabled = False
            rtxtKaniHyouji.AgreementWord = False
            If strctMySubject.sUserLevel.ToLower <> "admin" Then MenuHUserKey.Enabled = False

            '取り敢えず表示。
            Me.Visible = True

            '------------------------------
            '[更新中 --SetUp]フォームを閉じる
            If pv_frmStartUp Is Nothing Then
            Else
                ' Reached when the splash form was not closed earlier, for example when no newest
                ' data folder was configured.
                pv_frmStartUp.Close()
                pv_frmStartUp = Nothing
            End If
            Me.Activate()
            Me.ActiveControl = dgResult
            '画面最大化
            Call MenuEMaxMin.PerformClick()
            ' Pending messages are processed so that the maximise takes effect before the modal
            ' dialogs below open.
            Application.DoEvents()
            '------------------------------
            'オプションダイアログ
            If bOptionDispFlg Then
                Call MenuTOption.PerformClick()
            End If
            'ユーザ登録ダイアログ。
            If strctMySubject.bEnableRegDialog Then
                ' The registration reminder waits one month after installation: installed on day
                ' 10 of one month, it can appear from day 10 of the next, and only while
                ' registration is not done.
                If DateAdd(DateInterval.Month, 1, strctMySubject.dtInstallDate) <= Now Then
                    If IsUserRegistDone() = False Then
                        Dim frmToDoRegistNow As New frmToDoRegist
                        frmToDoRegistNow.ShowDialog()
                        ' If the user chose to register now, the user key menu handler is run
                        ' directly.
                        If frmToDoRegistNow.IsRegistNow() Then
                            MenuHUserKey.PerformClick()
                        End If
                    End If
                End If
            End If

            '年度指定ダイアログ。
            If strctMySubject.bEnableNendoDialog Then
                Dim frmSearchNendoNow As New frmSearchNendo
                frmSearchNendoNow.ShowDialog()
                ' When the user asks to configure years, the options dialog opens so the search
                ' can be limited to those years.
                If frmSearchNendoNow.IsConfigNow() Then
                    '年度を制限した検索結果
                    MenuTOption.PerformClick()
                End If
            End If

        Catch ex As Exception
            ' Err.Number and Err.Description reflect the exception just caught; the form stays
            ' open with whatever was set up before the failure.
            MessageBox.Show("(frmMain_Load)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    '起動直後の初期化とアップデート
    Private Sub frmMain_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Static keeps the flag across calls, so the set-up block below runs only on the first
        ' activation.
        Static bActivate As Boolean = True
        Try
            '窓類(FormInitSetUp)が(Me) frmMainの前面に来ないようにする。
            If bActivate Then
                ' The flag is cleared at once, so dialogs opened below that re-activate the form
                ' do not run this block a second time.
                Me.Visible = False
                bActivate = False
                'メニュー初期化
                If strctMySubject.sInitWpApp = "" Or False Then
                    Dim frmInitSetUpStart As New frmInitSetUp
                    frmInitSetUpStart.ShowDialog()
                    Application.DoEvents()
                    frmInitSetUpStart = Nothing
                End If
                ' The marker file lives in the Update subfolder of the database folder. When it
                ' exists, a rebuild runs instead of the rest of the first-run work, and Exit Sub
                ' also skips the year check boxes on this activation.
                Dim sPath As String = strctMySubject.sDatabaseDir & GetSeparator(strctMySubject.sDatabaseDir) & "Update\" & _
                                      "___$$$BootRebuild$$$___" & ".$$$"
                'アプリ起動中でのシャットダウンから来た場合
                If My.Computer.FileSystem.FileExists(sPath) Then
                    Call MenuTRebuildDB.PerformClick()
                    Exit Sub
                End If
                ' The update log is copied before part of the master database is copied into the
                ' user database.
                CopyMDB_UpdateLog(200, True)
                'ユーザーDBへマスターの一部を複写
                CopyMDB_MasterToUser(True)
                ' Load closes the splash as soon as a 2012 data folder is set.
                If pv_frmStartUp IsNot Nothing Then pv_frmStartUp.Show()
                ' DoEvents lets the splash form paint before the update check, which may take
                ' time.
                Application.DoEvents()
                If strctMySubject.sUserLevel.ToLower = "admin" Then
                    ' Automatic web update runs for admin users unless the form's Tag contains
                    ' "noupdate" in any letter case; InStr returns 0 when the text is absent.
                    If 0 >= InStr(LCase(" " & Tag), "noupdate") Then
                        Call AutoWebUpdate()
                    End If
                End If
            End If
            ' Runs on every activation, so each year check box follows its availability flag in
            ' strctMySubject.
            chkJKNendo2012.Enabled = strctMySubject.b2012
            chkJKNendo2011.Enabled = strctMySubject.b2011
            chkJKNendo2010.Enabled = strctMySubject.b2010
            chkJKNendo2009.Enabled = strctMySubject.b2009
            chkJKNendo2008.Enabled = strctMySubject.b2008
            chkJKNendo2007.Enabled = strctMySubject.b2007
            chkJKNendo2006.Enabled = strctMySubject.b2006
            chkJKNendo2005.Enabled = strctMySubject.b2005
            chkJKNendo2004.Enabled = strctMySubject.b2004
            chkJKNendo2003.Enabled = strctMySubject.b2003
            chkJKNendo2002.Enabled = strctMySubject.b2002
            chkJKNendo2001.Enabled = strctMySubject.b2001
            chkJKNendo2000.Enabled = strctMySubject.b2000
        Catch ex As Exception
            MessageBox.Show("frmMain:frmMain_Activated：" & Err.Number & vbCrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

    '---- フォームを閉じた ----
    Private Sub frmMain_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
    End Sub

    '2パネル構成
    Private Sub frmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Suspend and Resume group the size changes into one layout pass.
        Me.SuspendLayout()
        '１パネル(右パネル)
        Call ResizePreviewArea()
        Call ResizeSearchTree()

        'プレビュー開閉用ボタン
        btnPreviewControl.Top = (Size.Height - btnPreviewControl.Height) / 2

        ' Layout resumes only after both areas and the button position have been recalculated.
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' With the tab control visible it takes two thirds of the bottom panel, and the text box gets
    ''' the rest minus its top offset and 1.5 times its left margin. Example: panel 600, Top 10,
    ''' Left 8 gives tab 400 and text 600-(10+400+12)=178; hidden, the text gets 600-(10+8)=582.
    ''' </summary>
    Private Sub ResizePreviewArea()
        If TabCtrPreview.Visible Then
            TabCtrPreview.Height = PanelRightBtm.Height * 2 / 3
            rtxtKaniHyouji.Height = PanelRightBtm.Height - (rtxtKaniHyouji.Top + TabCtrPreview.Height + rtxtKaniHyouji.Left * 1.5)
        Else
            rtxtKaniHyouji.Height = PanelRightBtm.Height - (rtxtKaniHyouji.Top + rtxtKaniHyouji.Left)
        End If
    End Sub

    'ツールチップの設定
    Private Sub SetToolTips()
        ' The three lock buttons share one tip constant, and each show/hide button shares its tip
        ' with its panel.
        With ToolTip1
            .SetToolTip(btnListenSound, "テスト問題を音声で読み上げます")
            .SetToolTip(btnDispPDF, "テスト問題を Acrobat で開きます")
            .SetToolTip(btnDispText, "テスト問題をテキストエディタで開きます")
            .SetToolTip(btnDispWpAppAll, "テスト問題をワープロソフトで開きます(全問)")
            .SetToolTip(btnDispWpApp, "テスト問題をワープロソフトで開きます(単問)")
            .SetToolTip(btnDispWpAppAns, "テスト解答をワープロソフトで開きます")
            .SetToolTip(btnDispInfo, "テスト問題の各種情報をブラウザで開きます")
            .SetToolTip(btnSizeKaniHyouji, TIPS_KANIMAX)
            .SetToolTip(btnLockKaniHyouji, TIPS_BTNLOCK)
            .SetToolTip(btnLockBikou, TIPS_BTNLOCK)
            .SetToolTip(btnLockMemo, TIPS_BTNLOCK)
            .SetToolTip(btnMakeTest, "選択されたテスト問題でテストを自動作成します")
            .SetToolTip(btnClearAll, "検索項目をすべて削除します")
            .SetToolTip(btnGo, "キーワード検索を行います")
            .SetToolTip(btnGoHelp, "キーワード検索の使い方を開きます")
            .SetToolTip(btnClearJoken, "条件入力欄をクリアします")
            .SetToolTip(btnClearJoken2, "条件入力欄をクリアします")
            .SetToolTip(btnJKBack, "検索条件を戻します")
            .SetToolTip(btnJKBack2, "検索条件を戻します")
            .SetToolTip(btnJKForward, "検索条件を進めます")
            .SetToolTip(btnPutTray, "チェックのついた問題をテストトレイに追加します")
            .SetToolTip(btnAllChecked, "表示されている全問題にチェックをつけます")
            .SetToolTip(btnAllUnChecked, "表示されている全問題のチェックをはずします")
            .SetToolTip(btnUp, "選択行を上へ移動")
            .SetToolTip(btnDown, "選択行を下へ移動")
            .SetToolTip(btnMoveFirst, "最初のデータ")
            .SetToolTip(btnMovePre, "前のデータ")
            .SetToolTip(btnNext, "次のデータ")
            .SetToolTip(btnLast, "最後のデータ")
            .SetToolTip(btnPreviewControl, TIPS_PREVSHOW)
            .SetToolTip(PanelPreviewControl, TIPS_PREVSHOW)
            .SetToolTip(btnHistoryControl, TIPS_SRCHSHOW)
            .SetToolTip(PanelHistoryControl, TIPS_SRCHSHOW)
            .SetToolTip(btnExpResult, "検索結果をCSV形式にエクスポートします")
            .SetToolTip(btnExpHistry, "ヒストリーをCSV形式にエクスポートします")
            .SetToolTip(btnInpHistry, "CSV形式のヒストリーをインポートします")
        End With
    End Sub

    'マスタアプリケーションでは科目選択を行わない。
    Private Sub SetKamokuSentaku()
        ' The group box height is measured before hiding it. The panel and tab heights shrink by
        ' that amount, and every control below moves up by the same amount.
        Dim iHeight As Integer
        iHeight = GroupBoxSlctKamoku.Height
        GroupBoxSlctKamoku.Visible = False
        PanelLeftTop.Height -= iHeight
        TabCtrKensakuJoken.Height -= iHeight
        lblMondaiNaiyouTips.Top -= iHeight
        lblDaibunrui.Top -= iHeight
        lboxJKDaibunrui.Top -= iHeight
        lblCyubunrui.Top -= iHeight
        lboxJKCyubunrui.Top -= iHeight
        lblSyoubunrui.Top -= iHeight
        lboxJKSyoubunrui.Top -= iHeight
        lblJKMondaiNaiyouNot.Top -= iHeight
        chkJKMondaiNaiyouNot.Top -= iHeight
        btnJKMondaiNaiyou.Top -= iHeight
    End Sub

    'グリッドへデータを表示。
    Private Sub ShowRecords()
        ' Any failure, such as no data source yet or a missing member table, shows "0" instead of
        ' raising an error.
        Try
            Dim dsResult As DataSet = dgResult.DataSource
            Dim dtResult As DataTable = dsResult.Tables(dgResult.DataMember)

            lblMaxRecCount.Text = dtResult.Rows.Count
        Catch ex As Exception
            lblMaxRecCount.Text = "0"
        End Try
    End Sub

    ''' <summary>
    ''' Reads ExistName from the first row of ExistIndex where ExistCode is true and stores it in
    ''' pv_sHensyu_Exist. The Boolean is concatenated as the text "True" into the SQL.
    ''' </summary>
    Private Function Set_Hensyu_Exist_String() As String
        Dim cn As New OleDb.OleDbConnection
        Dim ds As New DataSet("DS_RESULT_HEN")

        Dim cm As OleDb.OleDbDataAdapter

        Dim sResult As String = ""
        Dim sSQL As String

        Dim dt As DataTable
        Dim dr As DataRow
        Dim iCount As Integer
        Try
            cn.ConnectionString = CreateDBConnStr()
            sSQL = "SELECT ExistName FROM ExistIndex WHERE ExistCode=" & True
            cm = New OleDb.OleDbDataAdapter(sSQL, cn)
            ' Fill opens the closed connection itself and closes it again afterwards.
            cm.Fill(ds, "t_MainIndex_HEN")
            dt = ds.Tables("t_MainIndex_HEN")
            iCount = dt.Rows.Count()
            ' An empty table returns the warning text and leaves pv_sHensyu_Exist unchanged; a
            ' database error shows a message box and returns an empty string.
            If iCount = 0 Then
                sResult = "ExistIndexにレコードがありません。"
                Return sResult
            Else
                dr = dt.Rows(0)
                pv_sHensyu_Exist = dr(0)
            End If
            cn.Close()
        Catch ex As Exception
            MsgBox(Err.Number & ":" & Err.Description)
        End Try
        Return sResult
    End Function

    ''' <summary>
    ''' Same lookup as the Hensyu version, but it reads ExistIndex_1 into pv_sKaitou_Exist and
    ''' returns a warning only when that table is empty.
    ''' </summary>
    Private Function Set_Kaitou_Exist_String() As String
        Dim cn As New OleDb.OleDbConnection
        Dim ds As New DataSet("DS_RESULT_KAI")

        Dim cm As OleDb.OleDbDataAdapter

        Dim sResult As String = ""
        Dim sSQL As String
        Dim dt As DataTable
        Dim dr As DataRow
        Dim iCount As Integer
        Try
            cn.ConnectionString = CreateDBConnStr()
            sSQL = "SELECT ExistName FROM ExistIndex_1 WHERE ExistCode=" & True
            cm = New OleDb.OleDbDataAdapter(sSQL, cn)
            cm.Fill(ds, "t_MainIndex_KAI")
            dt = ds.Tables("t_MainIndex_KAI")
            iCount = dt.Rows.Count()
            If iCount = 0 Then
                sResult = "ExistIndex_1にレコードがありません。"
                Return sResult
            Else
                dr = dt.Rows(0)
                ' Only the first row's ExistName is used, even if several rows match.
                pv_sKaitou_Exist = dr(0)
            End If
            cn.Close()
        Catch ex As Exception
            MsgBox(Err.Number & ":" & Err.Description)
        End Try
        Return sResult
    End Function

    '---- [終了] クリック ----
    Private Sub MenuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExit.Click
        ' Close runs the closing events, and End then terminates the process.
        Me.Close()
        End
    End Sub

    '---- [ＰＤＦファイル] クリック ----
    Private Sub MenuFOpenPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFOpenPDF.Click
        ' The second argument names the subfolder under the chosen data folder where the dialog
        ' starts.
        OpenDir("PDFファイル(*.PDF)|*.pdf", "PDF")
    End Sub

    '---- [Ｗｏｒｄファイル] クリック ----
    Private Sub MenuFOpenWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFOpenWord.Click
        OpenDir("Wordファイル(*.DOC)|*.doc", "Word")
    End Sub

    '---- [一太郎ファイル] クリック ----
    Private Sub MenuFOpenIchitaro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFOpenIchitaro.Click
        OpenDir("一太郎ファイル(*.JTD)|*.jtd", "Ichitaro")
    End Sub

    '---- [Textファイル] クリック ----
    Private Sub MenuFOpenText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFOpenText.Click
        OpenDir("テキストファイル(*.TXT)|*.TXT", "TXT")
    End Sub

    '---- データフォルダを開く ----
    Private Sub OpenDir(ByVal sFilter As String, ByVal sKind As String)
        ' The start folder is the highest-indexed non-empty sDataDir, checked from 12 down to 0.
        ' Example: entry 12 empty and entry 11 "D:\Data" gives "D:\Data\PDF". If all entries are
        ' empty, it becomes "\" plus the kind.
        Dim sDir As String = ""
        Try
            With OpenFileDialog1
                .Filter = sFilter
                If strctMySubject.sDataDir(12) <> "" Then
                    sDir = strctMySubject.sDataDir(12)
                ElseIf strctMySubject.sDataDir(11) <> "" Then
                    sDir = strctMySubject.sDataDir(11)
                ElseIf strctMySubject.sDataDir(10) <> "" Then
                    sDir = strctMySubject.sDataDir(10)
                ElseIf strctMySubject.sDataDir(9) <> "" Then
                    sDir = strctMySubject.sDataDir(9)
                ElseIf strctMySubject.sDataDir(8) <> "" Then
                    sDir = strctMySubject.sDataDir(8)
                ElseIf strctMySubject.sDataDir(7) <> "" Then
                    sDir = strctMySubject.sDataDir(7)
                ElseIf strctMySubject.sDataDir(6) <> "" Then
                    sDir = strctMySubject.sDataDir(6)
                ElseIf strctMySubject.sDataDir(5) <> "" Then
                    sDir = strctMySubject.sDataDir(5)
                ElseIf strctMySubject.sDataDir(4) <> "" Then
                    sDir = strctMySubject.sDataDir(4)
                ElseIf strctMySubject.sDataDir(3) <> "" Then
                    sDir = strctMySubject.sDataDir(3)
                ElseIf strctMySubject.sDataDir(2) <> "" Then
                    sDir = strctMySubject.sDataDir(2)
                ElseIf strctMySubject.sDataDir(1) <> "" Then
                    sDir = strctMySubject.sDataDir(1)
                ElseIf strctMySubject.sDataDir(0) <> "" Then
                    sDir = strctMySubject.sDataDir(0)
                End If
                .InitialDirectory = sDir & "\" & sKind
                Dim dr As DialogResult = .ShowDialog()
                If dr = Windows.Forms.DialogResult.OK Then
                    ' The chosen file is opened through the shell, so the program associated with
                    ' its extension starts.
                    Call System.Diagnostics.Process.Start(OpenFileDialog1.FileName)
                End If
            End With
        Catch ex As Exception
            MessageBox.Show("(OpenDir)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    '---- [ソフト類のあるフォルダを開く] クリック ----
    Private Sub MenuFOpenLib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFOpenLib.Click
        Try
            With OpenFileDialog1
                .Filter = "すべてのファイル(*.*)|*.*"
                ' Starts the dialog in the Utilities subfolder of the install folder, using
                ' GetSeparator to join the path.
                .InitialDirectory = strctMySubject.sInitInstallDir & GetSeparator(strctMySubject.sInitInstallDir) & "Utilities"
                Dim dr As DialogResult = .ShowDialog()
                If dr = Windows.Forms.DialogResult.OK Then
                    Call System.Diagnostics.Process.Start(OpenFileDialog1.FileName)
                End If
            End With
        Catch ex As Exception
            MessageBox.Show("(OpenDir)エラー番号：" & Err.Number & vbCrLf & Err.Description, "エラー")
        End Try
    End Sub

    '---- [読み込み音声] クリック ----
    Private Sub MenuEOpenSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEOpenSound.Click, btnListenSound.Click
        '音声ファイルの読み込み
        Select Case pv_iActiveGrid
            ' pv_iActiveGrid picks which grid supplies the sound file. Nothing happens for any
            ' other value or when that grid has no records.
            Case 0
                If GetRecordsCount(dgResult) > 0 Then
                    OpenFileSound(dgResult, True)
                End If
            Case 1
                If GetRecordsCount(dgWel) > 0 Then
                    OpenFileSound(dgWel, True)
                End If
        End Select
    End Sub
#End Region

End Class
