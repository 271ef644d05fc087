' Reads the registration state and saves the options screen's settings to the current user's
' registry area for this subject. IsUserRegistDone compares a key generated from the stored serial
' with the stored registration key. Its result also sets pb_nWebUpdateInfo, either -1 or the trial
' days left. WriteRegistry reads the controls in a SET_OPTION, encodes them as strings and writes
' them one by one through SetRegValue. Folders and proxy settings go through SetRegValueUAC, and
' only for admin users. Option Strict Off lets the word-processor check call COM objects through a
' plain Object.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Windows.Forms.Form
Partial Module mdlCommon


	'///////////////////////////////////////////
	'自プログラムが登録済みかを返します
	'///////////////////////////////////////////
	Public Function IsUserRegistDone() As Boolean
		' Stays False unless both keys are present and match, so an unregistered copy always falls
		' into the trial-day branch below.
		Dim bAns As Boolean = False

		If Trim(strctMySubject.sRegKey) = "" Then
			'登録キーがない場合はシリアルキーをチェックしない
		Else
			If Trim(strctMySubject.sSerialKey) = "" Then
				'シリアルキーがない場合もチェックしない
			Else
				' A mismatch means the stored keys are inconsistent: registration info is
				' rewritten with an empty value and bAns stays False.
				If mdlKeygen.Generate(strctMySubject.sSerialKey) <> strctMySubject.sRegKey Then
					WriteRegistInfo("")     'Registryを書き直す
				Else
					bAns = True
				End If
			End If
		End If

		If bAns = True Then
			' -1 is the registered marker; the trial branch can never produce it because it clamps
			' at 0.
			pb_nWebUpdateInfo = -1
		Else
			'インストール日時から30日経過していないかを調べる
			pb_nWebUpdateInfo = (DateDiff(Microsoft.VisualBasic.DateInterval.Day, Now, DateAdd(Microsoft.VisualBasic.DateInterval.Day, 30, strctMySubject.dtInstallDate)))
			' Clamping keeps an expired trial at 0, so the result below stays False and callers
			' read 0 as no days left.
			If pb_nWebUpdateInfo <= 0 Then pb_nWebUpdateInfo = 0
		End If

		' True only in the registered case, because the trial branch leaves a value of 0 or more.
		IsUserRegistDone = (pb_nWebUpdateInfo < 0)
	End Function

	'オプション設定をレジストリに書き込みます
	Public Sub WriteRegistry(ByRef strctSetOpt As SET_OPTION)
		Dim oo As Object = Nothing
		' Scratch string reused for each encoded value before it is written.
		Dim s As String
		' Result of the final SetRegValueUAC call in the admin block; False aborts the whole save
		' before any per-user values are written.
		Dim bChkReg As Boolean
		Dim sDir As String
		Try
			'エラーの場合はFalseに書き換える
			pb_bConfigWriteSuccess = True

			' Data folders (on a form that has the 2012 folder box) and proxy are written only for
			' admin users. Everything else below is written for every user.
			If strctMySubject.sUserLevel = "admin" Then 'UAC対応　adminユーザーのみ実行

				'管理者モードで実行するためUACのダイアログが表示される！
				SetRegValueUAC(True, True, "", "", "")
				' Only the 2012 box is tested for Nothing, and the 2011 to 2000 boxes are read
				' only inside this block, so a form without the 2012 box skips every folder
				' setting.
				If Not IsNothing(strctSetOpt.txtDir2012) Then
				sDir = Trim(strctSetOpt.txtDir2012.Text)
				' Each year follows the same three cases: an existing folder is saved, a non-empty
				' missing one shows an error and marks failure without writing, and a blank box
				' clears the stored value.
				If IsExistDataDir(2012, sDir) Then
					SetRegValueUAC(False, True, "", "DataDir12", sDir)
				ElseIf Trim(sDir) <> "" Then
					MessageBox.Show("設定したデータフォルダは存在しません。(2012年度)", MSGTTL_ERR)
					' Failure is recorded, but the loop over the remaining years and the rest of
					' the save still run.
					pb_bConfigWriteSuccess = False
				Else
					SetRegValueUAC(False, True, "", "DataDir12", "")
				End If
				sDir = Trim(strctSetOpt.txtDir2011.Text)
				If IsExistDataDir(2011, sDir) Then
					SetRegValueUAC(False, True, "", "DataDir11", sDir)
				ElseIf Trim(sDir) <> "" Then
					MessageBox.Show("設定したデータフォルダは存在しません。(2011年度)", MSGTTL_ERR)
					pb_bConfigWriteSuccess = False
				Else
					SetRegValueUAC(False, True, "", "DataDir11", "")
				End If
				sDir = Trim(strctSetOpt.txtDir2010.Text)
				If IsExistDataDir(2010, sDir) Then
					SetRegValueUAC(False, True, "", "DataDir10", sDir)
				ElseIf Trim(sDir) <> "" Then
					MessageBox.Show("設定したデータフォルダは存在しません。(2010年度)", MSGTTL_ERR)
					pb_bConfigWriteSuccess = False
				Else
					SetRegValueUAC(False, True, "", "DataDir10", "")
				End If
				sDir = Trim(strctSetOpt.txtDir2009.Text)
				If IsExistDataDir(2009, sDir) Then
					SetRegValueUAC(False, True, "", "DataDir09", sDir)
				ElseIf Trim(sDir) <> "" Then
					MessageBox.Show("設定したデータフォルダは存在しません。(2009年度)", MSGTTL_ERR)
					pb_bConfigWriteSuccess = False
				Else
					SetRegValueUAC(False, True, "", "DataDir09", "")
				End If
				sDir = Trim(strctSetOpt.txtDir2008.Text)
				If IsExistDataDir(2008, sDir) Then
					SetRegValueUAC(False, True, "", "DataDir08", sDir)
				ElseIf Trim(sDir) <> "" Then
					MessageBox.Show("設定したデータフォルダは存在しません。(2008年度)", MSGTTL_ERR)
					pb_bConfigWriteSuccess = False
				Else
					SetRegValueUAC(False, True, "", "DataDir08", "")
				End If
				sDir = Trim(strctSetOpt.txtDir2007.Text)
				If IsExistDataDir(2007, sDir) Then
					SetRegValueUAC(False, True, "", "DataDir07", sDir)
				ElseIf Trim(sDir) <> "" Then
					MessageBox.Show("設定したデータフォルダは存在しません。(2007年度)", MSGTTL_ERR)
					pb_bConfigWriteSuccess = False
				Else
					SetRegValueUAC(False, True, "", "DataDir07", "")
				End If
				sDir = Trim(strctSetOpt.txtDir2006.Text)
				If IsExistDataDir(2006, sDir) Then
					SetRegValueUAC(False, True, "", "DataDir06", sDir)
				ElseIf Trim(sDir) <> "" Then
					MessageBox.Show("設定したデータフォルダは存在しません。(2006年度)", MSGTTL_ERR)
					pb_bConfigWriteSuccess = False
				Else
					SetRegValueUAC(False, True, "", "DataDir06", "")
				End If
				sDir = Trim(strctSetOpt.txtDir2005.Text)
				If IsExistDataDir(2005, sDir) Then
					SetRegValueUAC(False, True, "", "DataDir05", sDir)
				ElseIf Trim(sDir) <> "" Then
					MessageBox.Show("設定したデータフォルダは存在しません。(2005年度)", MSGTTL_ERR)
					pb_bConfigWriteSuccess = False
				Else
					SetRegValueUAC(False, True, "", "DataDir05", "")
				End If
				sDir = Trim(strctSetOpt.txtDir2004.Text)
				If IsExistDataDir(2004, sDir) Then
					SetRegValueUAC(False, True, "", "DataDir04", sDir)
				ElseIf Trim(sDir) <> "" Then
					MessageBox.Show("設定したデータフォルダは存在しません。(2004年度)", MSGTTL_ERR)
					pb_bConfigWriteSuccess = False
				Else
					SetRegValueUAC(False, True, "", "DataDir04", "")
				End If
				sDir = Trim(strctSetOpt.txtDir2003.Text)
				If IsExistDataDir(2003, sDir) Then
					SetRegValueUAC(False, True, "", "DataDir03", sDir)
				ElseIf Trim(sDir) <> "" Then
					MessageBox.Show("設定したデータフォルダは存在しません。(2003年度)", MSGTTL_ERR)
					pb_bConfigWriteSuccess = False
				Else
					SetRegValueUAC(False, True, "", "DataDir03", "")
				End If
				sDir = Trim(strctSetOpt.txtDir2002.Text)
				If IsExistDataDir(2002, sDir) Then
					SetRegValueUAC(False, True, "", "DataDir02", sDir)
				ElseIf Trim(sDir) <> "" Then
					MessageBox.Show("設定したデータフォルダは存在しません。(2002年度)", MSGTTL_ERR)
					pb_bConfigWriteSuccess = False
				Else
					SetRegValueUAC(False, True, "", "DataDir02", "")
				End If
				sDir = Trim(strctSetOpt.txtDir2001.Text)
				If IsExistDataDir(2001, sDir) Then
					SetRegValueUAC(False, True, "", "DataDir01", sDir)
				ElseIf Trim(sDir) <> "" Then
					MessageBox.Show("設定したデータフォルダは存在しません。(2001年度)", MSGTTL_ERR)
					pb_bConfigWriteSuccess = False
				Else
					SetRegValueUAC(False, True, "", "DataDir01", "")
				End If
				sDir = Trim(strctSetOpt.txtDir2000.Text)
				If IsExistDataDir(2000, sDir) Then
					SetRegValueUAC(False, True, "", "DataDir00", sDir)
				ElseIf Trim(sDir) <> "" Then
					MessageBox.Show("設定したデータフォルダは存在しません。(2000年度)", MSGTTL_ERR)
					pb_bConfigWriteSuccess = False
				Else
					SetRegValueUAC(False, True, "", "DataDir00", "")
				End If
				End If

				'Proxy関連設定UAC
				SetRegValueUAC(False, False, "", "UseProxy", IIf(strctSetOpt.chkUseProxy.Checked, "true", "false"))
				' Proxy values are written inside the admin block even when the folder boxes are
				' absent.
				SetRegValueUAC(False, False, "", "ProxyURL", Trim(strctSetOpt.txtProxyURL.Text))
				SetRegValueUAC(False, False, "", "ProxyPort", strctSetOpt.nudProxyPort.Value.ToString())

				' This call's return value is the only success check for the admin writes made
				' above.
				bChkReg = SetRegValueUAC(False, True, "", "", "")
				If bChkReg = False Then
					MsgBox("設定内容を保存できませんでした", MsgBoxStyle.Exclamation, MSGTTL_ERR)
					pb_bConfigWriteSuccess = False
				End If
				' Called again with the same all-empty arguments and first argument True,
				' bracketing the batch as at the start of the block, and still called when the
				' check failed.
				SetRegValueUAC(True, True, "", "", "")
				' Leaving here skips every per-user setting below, even though
				' pb_bConfigWriteSuccess has already been set to False.
				If bChkReg = False Then Exit Sub
			End If

			'デフォルト書式
			SetRegValue("DefaultTemplate", CStr(strctSetOpt.lboxSelectFormat.SelectedItem))
			'ドットピッチをレジストリに書き込む
			SetRegValue("IndexSelect", IIf(strctSetOpt.rdoPreDspON.Checked, "Normal", "Small"))

			'対象科目選択状態
			SetRegValue("Select00", IIf(strctSetOpt.chk2000.Checked, "true", "false"))
			' One key per year, Select00 to Select12, each holding "true" or "false".
			SetRegValue("Select01", IIf(strctSetOpt.chk2001.Checked, "true", "false"))
			SetRegValue("Select02", IIf(strctSetOpt.chk2002.Checked, "true", "false"))
			SetRegValue("Select03", IIf(strctSetOpt.chk2003.Checked, "true", "false"))
			SetRegValue("Select04", IIf(strctSetOpt.chk2004.Checked, "true", "false"))
			SetRegValue("Select05", IIf(strctSetOpt.chk2005.Checked, "true", "false"))
			SetRegValue("Select06", IIf(strctSetOpt.chk2006.Checked, "true", "false"))
			SetRegValue("Select07", IIf(strctSetOpt.chk2007.Checked, "true", "false"))
			SetRegValue("Select08", IIf(strctSetOpt.chk2008.Checked, "true", "false"))
			SetRegValue("Select09", IIf(strctSetOpt.chk2009.Checked, "true", "false"))
			SetRegValue("Select10", IIf(strctSetOpt.chk2010.Checked, "true", "false"))
			SetRegValue("Select11", IIf(strctSetOpt.chk2011.Checked, "true", "false"))
			SetRegValue("Select12", IIf(strctSetOpt.chk2012.Checked, "true", "false"))

			'試験作成作成形態
			If Not IsNothing(strctSetOpt.rdoAuto) Then
				' When the form has no auto/manual choice, the value already held in
				' strctMySubject is written back so the key is not lost.
				SetRegValue("TestMakeOption", IIf(strctSetOpt.rdoAuto.Checked, "Auto", "Manual"))
			Else
				SetRegValue("TestMakeOption", strctMySubject.sTestMakeOption)
			End If
			SetRegValue("TestMakeRecord", IIf(strctSetOpt.chkHistory.Checked, "yes", "no"))

			' Encodes the question order as 0 to 2 for the three named choices; 3 is written
			' whenever none of them is checked.
			If strctSetOpt.rdoKougo.Checked = True Then
				s = "0"
			ElseIf strctSetOpt.rdoBetubetu.Checked = True Then
				s = "1"
			ElseIf strctSetOpt.rdoMondaiOnly.Checked = True Then
				s = "2"
			Else
				s = "3"
			End If
			SetRegValue("TestMondaiOrder", s)

			' Builds an 8-character flag string, one digit per output item in this fixed order,
			' with the last digit always 0, e.g. all boxes checked gives "11111110".
			s = IIf(strctSetOpt.chkOPutFileNo.Checked, "1", "0") 'file対象 0=無
			s = s & IIf(strctSetOpt.chkOPutNendo.Checked, "1", "0") '年度   1=有
			s = s & IIf(strctSetOpt.chkOPutNittei.Checked, "1", "0") '日程 1=有
			s = s & IIf(strctSetOpt.chkOPutMemo.Checked, "1", "0") 'メモ 1=有
			s = s & IIf(strctSetOpt.chkOPutJoken.Checked, "1", "0") '条件 1=有
			s = s & IIf(strctSetOpt.chkOPutBunrui.Checked, "1", "0") '分類 1=有
			s = s & IIf(strctSetOpt.chkOPutBikou.Checked, "1", "0") '備考 1=有
			s = s & "0" '任意テキスト　未使用
			SetRegValue("TestOutputInfo", s)

			'採点結果出力形式
			If strctSetOpt.rdoWord.Checked = True Then
				s = "Word"
				' Creating the automation object only checks that the chosen word processor is
				' installed; the setting is saved whether or not creation succeeds.
				Try
					oo = CreateObject("Word.Application")
				Catch ex As Exception
					MessageBox.Show("MS-Wordが正常にインストールされていません。", mdlCommon.MSGTTL_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				End Try
				Try
					' The empty Catch also absorbs the failure when creation failed above and oo
					' is still Nothing.
					oo.Application.Quit()
				Catch ex As Exception
				End Try
				oo = Nothing
			Else
				s = "Ichitaro"
				Try
					oo = CreateObject("JXW.Application")
				Catch ex As Exception
					MessageBox.Show("一太郎が正常にインストールされていません。", mdlCommon.MSGTTL_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				End Try
				Try
					oo.Quit()
				Catch ex As Exception
				End Try
				oo = Nothing
			End If
			' Saves the word-processor choice as the name chosen above, independent of the install
			' check.
			SetRegValue("WpApp", s)

			'Webアップデート
			If strctSetOpt.rdoUpdateManual.Checked = True Then
				' Update schedule codes: 0 daily, 1 weekly, 2 monthly, 3 manual.
				s = "3"
			ElseIf strctSetOpt.rdoUpdateDay.Checked = True Then
				s = "0"
			ElseIf strctSetOpt.rdoUpdateWeek.Checked = True Then
				s = "1"
			ElseIf strctSetOpt.rdoUpdateMonth.Checked = True Then
				s = "2"
			End If
			SetRegValue("WebUpdateMode", s)

			' Eight digits in this fixed order: three download-confirmation options, then five
			' file-type filters.
			s = IIf(strctSetOpt.rdoUpdateFileAll.Checked, "1", "0") '全ファイルダウンロード確認なし
			s = s & IIf(strctSetOpt.rdoUpdateFileParts.Checked, "1", "0") '一部ファイルダウンロード確認なし
			s = s & IIf(strctSetOpt.rdoUpdateFileManual.Checked, "1", "0") '全ファイル確認あり
			s = s & IIf(strctSetOpt.chkUpdateFileWord.Checked, "1", "0") 'Wordのみ
			s = s & IIf(strctSetOpt.chkUpdateFileIchitaro.Checked, "1", "0") '一太郎のみ
			s = s & IIf(strctSetOpt.chkUpdateFilePDF.Checked, "1", "0") 'PDFのみ
			s = s & IIf(strctSetOpt.chkUpdateFileTXT.Checked, "1", "0") 'txtのみ
			s = s & IIf(strctSetOpt.chkUpdateFileTXT0.Checked, "1", "0") 'txt0のみ
			If strctSetOpt.rdoTargetNotAll.Checked = True Then
				'rdoTargetNotAllを選択時はファイル更新無
				'1->3 0->2
				s = s.Replace("0", "2")
				' Moves 0 and 1 to 2 and 3 so the digits still record the choices while marking
				' that files are not updated, e.g. "10010000" becomes "32232222"; neither new
				' digit is 0 or 1, so the order of the two replaces has no effect.
				s = s.Replace("1", "3")
			End If

			SetRegValue("WebUpdateFile", s)

			' Eight digits for the years 2004 to 2011, in ascending order.
			If Not IsNothing(strctSetOpt.chkUpdate2004) Then
				s = IIf(strctSetOpt.chkUpdate2004.Checked, "1", "0")
				s = s & IIf(strctSetOpt.chkUpdate2005.Checked, "1", "0")
				s = s & IIf(strctSetOpt.chkUpdate2006.Checked, "1", "0")
				s = s & IIf(strctSetOpt.chkUpdate2007.Checked, "1", "0")
				s = s & IIf(strctSetOpt.chkUpdate2008.Checked, "1", "0")
				s = s & IIf(strctSetOpt.chkUpdate2009.Checked, "1", "0")
				s = s & IIf(strctSetOpt.chkUpdate2010.Checked, "1", "0")
				s = s & IIf(strctSetOpt.chkUpdate2011.Checked, "1", "0")
			Else
				s = ""
				' Pads the empty string to "00000000", giving the same width as the other branch
				' when the form has no year boxes.
				s = s.PadLeft(8, "0"c)
			End If
			SetRegValue("WebUpdateYear", s)

			'userレベルレジストリ書き込み
			SetRegValue("UserLevel", strctMySubject.sUserLevel)

		Catch ex As Exception
			' Any exception aborts the remaining writes; values already written stay in the
			' registry.
			MsgBox("(WriteRegistry)エラー：" & Err.Number & vbCrLf & Err.Description)
			pb_bConfigWriteSuccess = False
		End Try

	End Sub

	''' <summary>
	''' Each call creates or opens the subject's key under the current user, writes one string value
	''' and closes it; any exception returns False, and WriteRegistry ignores that result.
	''' </summary>
	Public Function SetRegValue(ByVal sName As String, ByVal sValue As String) As Boolean
		Dim cSft As RegistryKey
		SetRegValue = True
		Try
			' The subkey is named after strctMySubject.sSubjectNameEN, so each subject keeps its
			' own settings.
			cSft = Registry.CurrentUser.CreateSubKey("SOFTWARE\LANRILOR\XAM2012\" & strctMySubject.sSubjectNameEN)
			cSft.SetValue(sName, sValue)
			cSft.Close()
		Catch ex As Exception
			SetRegValue = False
		End Try
	End Function

End Module
