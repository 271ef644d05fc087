' Runs a six-step first-run setup wizard that the user cannot close until it is finished. Load
' adjusts the layout for short screens, fills a SET_OPTION with references to this form's controls
' through SetObject, and passes it to GetOldXamDataDir and then SetOption. PanelControl then shows
' the step held in pv_iPanelNum. The Forward and Back buttons move that step; Forward first
' validates steps 4 and 5. At step 6, Forward writes the settings to the registry, sets bFinished
' and closes the form, which is the only path the Closing handler lets through. The remaining
' handlers enable or disable related controls when options change.
Option Strict Off
Option Explicit On

Imports System.Net
Imports System.Windows.Forms

Public Class frmInitSetUp

	' 内部変数宣言
	Dim bFinished As Boolean = False '完了フラグ
	''' <summary>
	''' Current wizard step, from 1 to 6; btnForward_Click and btnBack_Click change it and
	''' PanelControl reads it to decide which panel and buttons to show.
	''' </summary>
	Dim pv_iPanelNum As Integer = 1 '画面No

#Region "「x」ボタンを押下不可にする"
	' フォーム(ウィンドウ)のクローズボタン無効化

	' Windows APIの定義
	' GetSystemMenu の定義
	Private Declare Function GetSystemMenu Lib "USER32.DLL" (ByVal hWnd As IntPtr, ByVal bRevert As Int32) As IntPtr

	' RemoveMenu の定義
	Private Declare Function RemoveMenu Lib "USER32.DLL" (ByVal hMenu As IntPtr, ByVal nPosition As Int32, ByVal wFlags As Int32) As Int32

	' Windows APIの定数
	' SC_CLOSEコマンド（[閉じる]のコード）
	Private Shared SC_CLOSE As Int32 = &HF060

	' MF_BYCOMMANDフラグ
	' コマンドを「コマンドID」で指定する
	Private Shared MF_BYCOMMAND As Int32 = &H0

	''' <summary>
	''' Removes SC_CLOSE from the window's system menu by command ID, which disables the title-bar
	''' close button; reading Me.Handle creates the window handle this needs. The Closing handler is
	''' the second guard.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()

		'InitializeComponent() 呼び出しの後で初期化を追加します。	
		'×ボタンを押下不可にする
		' ハンドルを取得
		Dim hSysMenu As IntPtr = GetSystemMenu(Me.Handle, 0)

		' [閉じる]を無効化
		RemoveMenu(hSysMenu, SC_CLOSE, MF_BYCOMMAND)
	End Sub
#End Region

	''' <summary>
	''' Cancels every close request until btnForward_Click sets bFinished at step 6, so the form
	''' cannot be dismissed halfway through the wizard.
	''' </summary>
	Private Sub frmInitSetUp_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		' イベント (Closing) の処理

		' 初期設定が完了していれば閉じる
		If bFinished = True Then
			e.Cancel = False
		Else
			e.Cancel = True
		End If
	End Sub

	Private Sub frmInitSetUp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' イベント (Load) の処理

		Dim rectCenter As New Rectangle
		' Filled by SetObject before GetOldXamDataDir and SetOption receive it, so that order must
		' be kept.
		Dim SetObj As New SET_OPTION

        ' ラベル
        lblSubjectName.Text = "Xam2012 " & strctMySubject.sSubjectNameJP


		picDemo.Visible = False
		picNormal.Visible = True
		' 初期起動位置をモニタの中央にする
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		rectCenter = System.Windows.Forms.Screen.PrimaryScreen.Bounds
		' On screens under 768 pixels high, all six panels move up to the banner picture's top and
		' both buttons move by the same offset, and the header is hidden. For example, with
		' Panel_1.Top = 120 and picNormal.Top = 20, top2 is 100, so each button moves 100 pixels
		' up.
		If rectCenter.Height < 768 Then
			' 画面の縦解さが小さい場合
			Dim top2 As Integer
			top2 = Panel_1.Top - picNormal.Top
			Panel_1.Top = picNormal.Top
			Panel_2.Top = picNormal.Top
			Panel_3.Top = picNormal.Top
			Panel_4.Top = picNormal.Top
			Panel_5.Top = picNormal.Top
			Panel_6.Top = picNormal.Top
			btnBack.Top = btnBack.Top - top2
			btnForward.Top = btnForward.Top - top2
			lblTitle.Visible = False
			lblMessage.Visible = False
			lblSubjectName.Visible = False
			picDemo.Visible = False
			picNormal.Visible = False
			Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit

			' Shrinks the form so it ends 36 pixels below the Forward button, using the button
			' positions just moved.
			Me.Height = btnForward.Top + btnForward.Height + 36
			Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font

			' The hidden header labels' text goes into the window title instead, with the spaces
			' removed from the subject label.
			Me.Text = lblTitle.Text & " " & Replace(lblSubjectName.Text, " ", "") & " 初期設定"
		End If

		' オブジェクトセット
		Call SetObject(SetObj)

		' 旧バージョンデータディレクトリを取得
		Call GetOldXamDataDir(SetObj)

		' 初期設定値の更新
		Call SetOption(SetObj)

		' Run after SetOption has loaded the saved choices: if no search year is checked, 2012 is
		' checked so that step 4 starts valid.
		If chk2012.Checked = False And chk2011.Checked = False And chk2010.Checked = False And chk2009.Checked = False And chk2008.Checked = False And chk2007.Checked = False And chk2006.Checked = False And chk2005.Checked = False And chk2004.Checked = False And _
		chk2003.Checked = False And chk2002.Checked = False And chk2001.Checked = False And chk2000.Checked = False Then
			chk2012.Checked = True
		End If

		' pv_iPanelNum is still 1 here, so the first panel opens with Back disabled.
		Call PanelControl()
	End Sub

	Private Sub PanelControl()
		' 基本情報なのかテスト作成設定なのかボタンで制御するメソッド

		Panel_1.Visible = False '基本情報設定
		Panel_2.Visible = False '全般テンプレート設定
		Panel_3.Visible = False 'テスト作成設定
		Panel_4.Visible = False '検索設定
		Panel_5.Visible = False 'Webアップデート設定
		Panel_6.Visible = False '設定終了

		' Every panel was hidden above, so exactly one is shown for steps 1 to 6 and none for any
		' other value. Back is disabled only on step 1, which keeps btnBack_Click from going below
		' 1, and Forward reads "完了" only on step 6.
		Select Case pv_iPanelNum
			Case 1
				Panel_1.Visible = True
				btnForward.Text = "次へ"
				btnForward.Enabled = True
				btnBack.Enabled = False
			Case 2
				Panel_2.Visible = True
				btnForward.Text = "次へ"
				btnForward.Enabled = True
				btnBack.Enabled = True
			Case 3
				Panel_3.Visible = True
				btnForward.Text = "次へ"
				btnForward.Enabled = True
				btnBack.Enabled = True
			Case 4
				Panel_4.Visible = True
				btnForward.Text = "次へ"
				btnForward.Enabled = True
				btnBack.Enabled = True
			Case 5
				Panel_5.Visible = True
				btnForward.Text = "次へ"
				btnForward.Enabled = True
				btnBack.Enabled = True
			Case 6
				Panel_6.Visible = True
				btnForward.Text = "完了"
				btnForward.Enabled = True
				btnBack.Enabled = True
		End Select
	End Sub

	Private Sub btnForward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnForward.Click
		' ボタン OnClick イベント (btnForward) の処理

		Dim SetObj As New SET_OPTION

		' 検索対象とする年度のチェック
		If pv_iPanelNum = 4 Then
			' Same all-unchecked test as in Load. It blocks leaving step 4 while no year is
			' selected.
			If chk2012.Checked = False And chk2011.Checked = False And chk2010.Checked = False And chk2009.Checked = False And chk2008.Checked = False And chk2007.Checked = False And chk2006.Checked = False And chk2005.Checked = False And chk2004.Checked = False And _
			chk2003.Checked = False And chk2002.Checked = False And chk2001.Checked = False And chk2000.Checked = False Then
                MsgBox("検索対象とする年度が選択されていません。" & Chr(13) & Chr(10) & "いずれかの年度にチェックを入れてください。", MsgBoxStyle.Exclamation, "エラー")
                Exit Sub
            End If
        End If

        ' Webアップデートおよび、プロキシサーバーに関する設定でのエラーチェック
        If pv_iPanelNum = 5 Then
			' アップデート対象に不備がないかのチェック
			If rdoTargetAll.Checked = True And rdoUpdateFileParts.Checked = True Then
				' The file-type check applies only when the target is "all" and the "parts" update
				' mode is chosen; the other modes disable these boxes.
				If chkUpdateFileWord.Checked = False And chkUpdateFileIchitaro.Checked = False And chkUpdateFilePDF.Checked = False And chkUpdateFileTXT.Checked = False And chkUpdateFileTXT0.Checked = False Then
                    MsgBox("Webアップデート対象とするファイルが選択されていません。" & Chr(13) & Chr(10) & "いずれかのファイルにチェックを入れてください。", MsgBoxStyle.Exclamation, "エラー")
                    Exit Sub
                End If
            End If

            ' プロキシサーバーの設定に不備がないかどうかのチェック
            If chkUseProxy.Checked = True Then
                If Trim(txtProxyURL.Text) <> "" Then
                    Dim objURL As Uri
                    Try
                        objURL = New Uri("http://" + Trim(txtProxyURL.Text) + ":" + nudProxyPort.Value.ToString)
                        ' This sets the process-wide default proxy as soon as step 5 is passed,
                        ' before the wizard finishes.
                        Net.GlobalProxySelection.Select = New System.Net.WebProxy(objURL)
                    Catch ex As Exception
                        MsgBox("プロキシサーバーが正しく指定されていません。", MsgBoxStyle.Exclamation, "エラー")
                        Exit Sub
                    End Try
                Else
                    MsgBox("プロキシサーバーが正しく指定されていません。", MsgBoxStyle.Exclamation, "エラー")
                    Exit Sub
                End If
            End If
        End If

        ' SetObject refills a fresh SET_OPTION from the controls before WriteRegistry saves it.
        ' bFinished must be set before Me.Close, or the Closing handler would cancel the close.
        If pv_iPanelNum = 6 Then
            ' 初期設定の完了
            ' オブジェクトセット
            Call SetObject(SetObj)
            ' 初期設定結果のレジストリへの書き込み
            Call WriteRegistry(SetObj)
            ' 科目コードの設定
            Call Set_SubjectCode()
            bFinished = True
            Me.Close()
        Else
            ' 次の設定へ移行
            pv_iPanelNum += 1
            ' WEBアップデート機能はユーザーレベルがadmin以外には実装しない
            If strctMySubject.sUserLevel.ToLower <> "admin" Then
                ' Non-admin users skip the Web-update step, so Forward goes from 4 straight to 6.
                If pv_iPanelNum = 5 Then
                    pv_iPanelNum += 1
                End If
            End If
            Call PanelControl()
        End If
	End Sub

	''' <summary>
	''' Mirror of the skip in btnForward_Click: for non-admin users, Back goes from 6 to 4.
	''' </summary>
	Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
		' ボタン OnClick イベント (btnBack) の処理

        ' 前の設定へ移行
        pv_iPanelNum -= 1
        ' WEBアップデート機能はユーザーレベルがadmin以外には実装しない
        If strctMySubject.sUserLevel.ToLower <> "admin" Then
            If pv_iPanelNum = 5 Then
                pv_iPanelNum -= 1
            End If
        End If
		Call PanelControl()
	End Sub

	''' <summary>
	''' Loads typObject with references to this form's controls, not copies of their values, so code
	''' reading it later sees the controls' current state. Fields for controls this form does not
	''' have, such as the directory boxes, the update checks and rdoAuto/rdoManual, are set to
	''' Nothing. ByRef lets the assignments reach the caller's variable even if SET_OPTION is a
	''' value type.
	''' </summary>
	Private Sub SetObject(ByRef typObject As SET_OPTION)
		' 初期設定オブジェクトセット

		'' テキストボックス
		typObject.txtDir2012 = Nothing
		typObject.txtDir2011 = Nothing
		typObject.txtDir2010 = Nothing
		typObject.txtDir2009 = Nothing
		typObject.txtDir2008 = Nothing
		typObject.txtDir2007 = Nothing
		typObject.txtDir2006 = Nothing
		typObject.txtDir2005 = Nothing
		typObject.txtDir2004 = Nothing
		typObject.txtDir2003 = Nothing
		typObject.txtDir2002 = Nothing
		typObject.txtDir2001 = Nothing
		typObject.txtDir2000 = Nothing

		'' チェックボックス
		typObject.chkUpdate2011 = Nothing
		typObject.chkUpdate2010 = Nothing
		typObject.chkUpdate2009 = Nothing
		typObject.chkUpdate2008 = Nothing
		typObject.chkUpdate2007 = Nothing
		typObject.chkUpdate2006 = Nothing
		typObject.chkUpdate2005 = Nothing
		typObject.chkUpdate2004 = Nothing

		''ラジオボタン	
		typObject.rdoWord = rdoWord
		typObject.rdoIchitaro = rdoIchitaro

		typObject.rdoAuto = Nothing
		typObject.rdoManual = Nothing

		'' リストボックス
		typObject.lboxSelectFormat = lboxSelectFormat

		'' ラジオボタン	
		typObject.rdoKougo = rdoKougo
		typObject.rdoBetubetu = rdoBetubetu
		typObject.rdoMondaiOnly = rdoMondaiOnly
		typObject.rdoKaitouOnly = rdoKaitouOnly

		''チェックボックス
		typObject.chkHistory = chkHistory
		typObject.chkOPutFileNo = chkOPutFileNo
		typObject.chkOPutNendo = chkOPutNendo
		typObject.chkOPutNittei = chkOPutNittei
		typObject.chkOPutMemo = chkOPutMemo
		typObject.chkOPutJoken = chkOPutJoken
		typObject.chkOPutBunrui = chkOPutBunrui
		typObject.chkOPutBikou = chkOPutBikou

		''チェックボックス
		typObject.chk2012 = chk2012
		typObject.chk2011 = chk2011
		typObject.chk2010 = chk2010
		typObject.chk2009 = chk2009
		typObject.chk2008 = chk2008
		typObject.chk2007 = chk2007
		typObject.chk2006 = chk2006
		typObject.chk2005 = chk2005
		typObject.chk2004 = chk2004
		typObject.chk2003 = chk2003
		typObject.chk2002 = chk2002
		typObject.chk2001 = chk2001
		typObject.chk2000 = chk2000

		''ラジオボタン	
		typObject.rdoPreDspON = rdoPreDspON
		typObject.rdoPreDspOFF = rdoPreDspOFF

		''ラジオボタン	
		typObject.rdoPreDspON = rdoPreDspON
		typObject.rdoPreDspOFF = rdoPreDspOFF

		'' ラジオボタン
		typObject.rdoUpdateAuto = rdoUpdateAuto
		typObject.rdoUpdateDay = rdoUpdateDay
		typObject.rdoUpdateWeek = rdoUpdateWeek
		typObject.rdoUpdateMonth = rdoUpdateMonth
		typObject.rdoUpdateManual = rdoUpdateManual
		typObject.rdoTargetAll = rdoTargetAll
		typObject.rdoTargetNotAll = rdoTargetNotAll
		typObject.rdoUpdateFileAll = rdoUpdateFileAll
		typObject.rdoUpdateFileParts = rdoUpdateFileParts
		typObject.rdoUpdateFileManual = rdoUpdateFileManual

		typObject.chkUpdateFileWord = chkUpdateFileWord
		typObject.chkUpdateFileIchitaro = chkUpdateFileIchitaro
		typObject.chkUpdateFilePDF = chkUpdateFilePDF
		typObject.chkUpdateFileTXT = chkUpdateFileTXT
		typObject.chkUpdateFileTXT0 = chkUpdateFileTXT0

		'プロキシ関連
		typObject.chkUseProxy = chkUseProxy
		typObject.txtProxyURL = txtProxyURL
		typObject.nudProxyPort = nudProxyPort
	End Sub

	Private Sub rdoWord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoWord.Click
		' Rebuilds the paper-size list in lboxSelectFormat for the chosen word processor;
		' rdoIchitaro_Click does the same with "Ichitaro".
		SetPaperSizeList(lboxSelectFormat, "Word")
	End Sub

	Private Sub rdoIchitaro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoIchitaro.Click
		SetPaperSizeList(lboxSelectFormat, "Ichitaro")
	End Sub

	Private Sub picKougo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picKougo.Click
		' Clicking a layout picture clicks its radio button, so the radio's CheckedChanged handler
		' refreshes the sample just as a direct click would.
		rdoKougo.PerformClick()
	End Sub

	Private Sub picBetubetu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBetubetu.Click
		rdoBetubetu.PerformClick()
	End Sub

	Private Sub picMondaiOnly_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMondaiOnly.Click
		rdoMondaiOnly.PerformClick()
	End Sub

	Private Sub picKaitouOnly_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picKaitouOnly.Click
		rdoKaitouOnly.PerformClick()
	End Sub

	''' <summary>
	''' CheckedChanged fires when a button is checked and when it is unchecked. Each of these four
	''' handlers passes its own fixed layout number, 1 to 4, to ViewOutputLayout for the sample box.
	''' </summary>
	Private Sub rdoKougo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoKougo.CheckedChanged
	' イベント (CheckedChanged) の処理
		ViewOutputLayout(rchJunjoSample, 1)
	End Sub

	Private Sub rdoBetubetu_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoBetubetu.CheckedChanged
	' イベント (CheckedChanged) の処理
		ViewOutputLayout(rchJunjoSample, 2)
	End Sub
	Private Sub rdoMondaiOnly_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoMondaiOnly.CheckedChanged

	' イベント (CheckedChanged) の処理
		ViewOutputLayout(rchJunjoSample, 3)
	End Sub

	Private Sub rdoKaitouOnly_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoKaitouOnly.CheckedChanged
	' イベント (CheckedChanged) の処理
		ViewOutputLayout(rchJunjoSample, 4)
	End Sub

	''' <summary>
	''' Acts on any change without reading Checked: Auto enables the day, week and month choices,
	''' and rdoUpdateManual_CheckedChanged disables them.
	''' </summary>
	Private Sub rdoUpdateAuto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoUpdateAuto.CheckedChanged
		rdoUpdateDay.Enabled = True
		rdoUpdateWeek.Enabled = True
		rdoUpdateMonth.Enabled = True
	End Sub

	Private Sub rdoUpdateManual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoUpdateManual.CheckedChanged
		rdoUpdateDay.Enabled = False
		rdoUpdateWeek.Enabled = False
		rdoUpdateMonth.Enabled = False
	End Sub

	Private Sub rdoUpdateFileAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoUpdateFileAll.CheckedChanged
		' "All files" and "manual" lock the file-type boxes, and only "parts" enables them; this
		' matches the step-5 check, which looks at the boxes only in parts mode.
		chkUpdateFileWord.Enabled = False
		chkUpdateFileIchitaro.Enabled = False
		chkUpdateFilePDF.Enabled = False
		chkUpdateFileTXT.Enabled = False
		chkUpdateFileTXT0.Enabled = False
	End Sub

	Private Sub rdoUpdateFileParts_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoUpdateFileParts.CheckedChanged
		chkUpdateFileWord.Enabled = True
		chkUpdateFileIchitaro.Enabled = True
		chkUpdateFilePDF.Enabled = True
		chkUpdateFileTXT.Enabled = True
		chkUpdateFileTXT0.Enabled = True
	End Sub

	Private Sub rdoUpdateFileManual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoUpdateFileManual.CheckedChanged
		chkUpdateFileWord.Enabled = False
		chkUpdateFileIchitaro.Enabled = False
		chkUpdateFilePDF.Enabled = False
		chkUpdateFileTXT.Enabled = False
		chkUpdateFileTXT0.Enabled = False
	End Sub

	Private Sub rdoTargetAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoTargetAll.CheckedChanged
		' GroupBox10 is enabled only after an "all targets" change and disabled after a "not all"
		' change; like the handlers above, this does not read Checked.
		GroupBox10.Enabled = True
	End Sub

	Private Sub rdoTargetNotAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoTargetNotAll.CheckedChanged
		GroupBox10.Enabled = False
	End Sub

End Class
