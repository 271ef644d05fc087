' A four-step wizard form that carries user data from an earlier program's Jet index database into
' the new one. The Back and Next buttons step a panel counter, and PanelControl shows the panel
' for that step. Finishing on step 3 runs UpdateNewDB, which copies the checked categories of data
' and then sets bFinished so the form may close. Until then, both the system menu's close item and
' the Closing handler keep the window open.
Imports System.IO
Imports System.Data.OleDb

Public Class frmSucceedDB

	''' <summary>
	''' Removes the window's system-menu close command after the designer controls exist, so the
	''' wizard can end only through its own finish path.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()

		'InitializeComponent() 呼び出しの後で初期化を追加します。
		Dim pl_hSysMenu As IntPtr

		pl_hSysMenu = GetSystemMenu(Me.Handle, 0)

		'「閉じる(&C)	Alt+F4」メニュー項目の削除
		RemoveMenu(pl_hSysMenu, SC_CLOSE, MF_BYCOMMAND)

	End Sub

	''' <summary>
	''' Win32 imports used only by the constructor to edit the window's system menu.
	''' </summary>
	Private Declare Function GetSystemMenu Lib "USER32.DLL" (ByVal hWnd As IntPtr, ByVal bRevert As Integer) As IntPtr
	Private Declare Function RemoveMenu Lib "USER32.DLL" (ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

	Private Shared SC_CLOSE As Integer = &HF060
	Private Shared MF_BYCOMMAND As Integer = &H0

	''' <summary>
	''' Set only after UpdateNewDB returns. The Closing handler cancels every close request until it
	''' is true.
	''' </summary>
	Private bFinished As Boolean = False

	''' <summary>
	''' Current wizard step, from 1 to 4. PanelControl reads it to decide which panel and button
	''' states to show.
	''' </summary>
	Private pv_iPanelNum As Integer = 1

	''' <summary>
	''' Blocks Alt+F4 and any other close attempt while the wizard is unfinished. Me.Close in
	''' btnForward_Click succeeds only because bFinished is set just before it.
	''' </summary>
	Private Sub frmSucceedDB_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

		If bFinished = True Then
			e.Cancel = False
		Else
			e.Cancel = True
		End If

	End Sub

	''' <summary>
	''' Labels show the old program name, with its version when pb_sOldIndexFileVersion is
	''' non-empty. The form then starts on step 1.
	''' </summary>
	Private Sub frmSucceedDB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		'   フォームを中央に表示
		Me.StartPosition = FormStartPosition.CenterScreen

		'   科目名を表示
        lblSubjectName.Text = "Xam2012 " & strctMySubject.sSubjectNameJP

		'   画像管理
		picDemo.Visible = False
		picNormal.Visible = True

		'   古いバージョンの表示
		If pb_sOldIndexFileVersion <> "" Then
			lblFoundVer.Text = pb_sOldProgramName & " Ver. " & pb_sOldIndexFileVersion
			lblSucceedType.Text = "( " & pb_sOldProgramName & " Ver. " & pb_sOldIndexFileVersion & " → Xam2012 )"
		Else
			lblFoundVer.Text = pb_sOldProgramName
			lblSucceedType.Text = "( " & pb_sOldProgramName & " → Xam2012 )"
		End If

		pv_iPanelNum = 1
		PanelControl()

	End Sub

	''' <summary>
	''' Hides all four panels and then shows only the current one. A value outside 1 to 4 leaves
	''' every panel hidden and the buttons unchanged.
	''' </summary>
	Private Sub PanelControl()

		Panel_1.Visible = False
		Panel_2.Visible = False
		Panel_3.Visible = False
		Panel_4.Visible = False

		' Step 1 disables Back, so the counter cannot go below 1. Step 3 relabels Next as finish,
		' and step 4 disables both buttons while the copy runs.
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
				btnForward.Text = "完了"
				btnForward.Enabled = True
				btnBack.Enabled = True
			Case 4
				Panel_4.Visible = True
				btnForward.Text = "完了"
				btnForward.Enabled = False
				btnBack.Enabled = False
		End Select

	End Sub

	Private Sub btnForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForward.Click

		' Finish on step 3 shows step 4, runs the copy and closes. UpdateNewDB reports its own
		' errors, so the form closes even when the copy fails.
		If pv_iPanelNum = 3 Then
			pv_iPanelNum = 4
			PanelControl()
			UpdateNewDB()
			bFinished = True
			Me.Close()
			Exit Sub
		End If

		pv_iPanelNum = pv_iPanelNum + 1
		PanelControl()

	End Sub

	Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

		pv_iPanelNum = pv_iPanelNum - 1
		PanelControl()

	End Sub

	''' <summary>
	''' Reads every selected category from the old sources into one DataSet before writing anything,
	''' then replays the rows as SQL against the new files. No transaction is used, so rows written
	''' before an error stay written.
	''' </summary>
	Private Sub UpdateNewDB()

		Dim clsConn_OldDB As New OleDbConnection
		Dim clsConn_NewDB1 As New OleDbConnection
		Dim clsConn_NewDB2 As New OleDbConnection
		Dim clsConn_NewDB3 As New OleDbConnection

		Dim clsAdapter_Old1 As OleDbDataAdapter
		Dim clsAdapter_Old2 As OleDbDataAdapter
		Dim clsAdapter_Old3 As OleDbDataAdapter

		Dim clsDataSet As New DataSet
		Dim clsCmd_NewDB1 As New OleDbCommand
		Dim clsCmd_NewDB2 As New OleDbCommand

		Dim bOpen1 As Boolean = False
		Dim bOpen2 As Boolean = False
		Dim bOpen3 As Boolean = False

		Dim iCnt As Integer
		Dim sSql As String
		Dim sPw As String
		Dim bUnitDB As Boolean
		Dim sClone As String
		Dim sRenamed As String
		Dim sBackup As String

		' The password for the old database depends on which earlier program produced it.
		Select Case pb_sOldProgramName
			Case "Xam2006"
				sPw = "<OLD_DB_PASSWORD>"
			Case "Xam2005"
				sPw = "<OLD_DB_PASSWORD>"
			Case "Xam2004"
				sPw = "<OLD_DB_PASSWORD>"
			Case Else
				sPw = "<DB_PASSWORD>"
		End Select

		Try

			clsConn_OldDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
			 "Data Source=" & pb_sOldIndexFilePath & ";Jet OLEDB:Database Password=" & sPw & ";"

			clsConn_NewDB1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
			 "Data Source=" & pb_sNewIndexFilePath & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"

			'   ユニット法の場合
			'   Xam2005 - 2_Master.mdb
			'   Xam2005 - 2_Update.mdb
			sClone = Strings.Left(pb_sIndexFilePath, pb_sIndexFilePath.Length - 4) & _
			 "_Master.mdb"

			' Both names are derived by dropping the last four characters of pb_sIndexFilePath,
			' normally the ".mdb" extension. For example, "X.mdb" gives "X_Master.mdb" and
			' "X_Update.mdb".
			sRenamed = Strings.Left(pb_sIndexFilePath, pb_sIndexFilePath.Length - 4) & _
			 "_Update.mdb"

			clsConn_NewDB2.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
			 "Data Source=" & sClone & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"

			clsConn_NewDB3.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
			 "Data Source=" & sRenamed & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"

			' The unit layout is assumed only when both split files exist. If just one exists, the
			' code takes the single-file path.
			If File.Exists(sClone) And File.Exists(sRenamed) Then
				bUnitDB = True
			Else
				bUnitDB = False
			End If

			'   検索データをデータセットに取り込む
			If chkFreeWord.Checked = True Then
				sSql = "SELECT " & _
				 "KeyID, " & _
				 "KeyWord, " & _
				 "KeyDate " & _
				"FROM KeyIndex"

				clsAdapter_Old1 = New OleDbDataAdapter(sSql, clsConn_OldDB)
				clsAdapter_Old1.Fill(clsDataSet, "t_FreeWord")
			End If

			'   ヒストリーをデータセットに取り込む
			If chkHistory.Checked = True Then
				sSql = "SELECT " & _
				 "TestKey," & _
				 "TestID," & _
				 "Date," & _
				 "FileNo," & _
				 "NendoCode," & _
				 "Daigakumei," & _
				 "NitteiHoushiki," & _
				 "GakubuGakka," & _
				 "MondaiNo," & _
				 "FindItems," & _
				 "TestMemo," & _
				 "DaimonNo," & _
				 "KousyuName," & _
				 "PrefName," & _
				 "SetName " & _
				"FROM TestLogIndex"
				clsAdapter_Old2 = New OleDbDataAdapter(sSql, clsConn_OldDB)
				clsAdapter_Old2.Fill(clsDataSet, "t_History")
			End If

			'   メインメモをデータセットに取り込む
			If chkMainMemo.Checked = True Then
				' AND binds tighter than OR, so a row is read when either memo column holds
				' non-blank text.
				sSql = "SELECT FileID,DaimonID,MainMemo,ExtraMemo " & _
				 "FROM MainIndex " & _
				 "WHERE RTRIM(MainMemo)<>'' AND MainMemo IS NOT NULL " & _
				 "OR RTRIM(ExtraMemo)<>'' AND ExtraMemo IS NOT NULL"

				' In the unit layout, memos are read from the _Master file rather than from the
				' old index.
				If bUnitDB = True Then
					clsAdapter_Old3 = New OleDbDataAdapter(sSql, clsConn_NewDB2)
				Else
					clsAdapter_Old3 = New OleDbDataAdapter(sSql, clsConn_OldDB)
				End If

				clsAdapter_Old3.Fill(clsDataSet, "t_MainMemo")
			End If

			clsConn_NewDB1.Open()
			bOpen1 = True
			clsCmd_NewDB1.Connection = clsConn_NewDB1

			'   新しいデータベースに検索データを入れる
			If chkFreeWord.Checked = True Then
				With clsDataSet.Tables("t_FreeWord")
					For iCnt = 0 To .Rows.Count - 1
						' The INSERT lists no columns, so the values must match the target table's
						' column order. Single quotes are doubled inside string literals, and
						' dates are written in a fixed text format. A null date turns into "" and
						' makes CDate throw.
						sSql = "INSERT INTO KeyIndex" & " VALUES(" & _
						 .Rows(iCnt)("KeyID") & "," & _
						 "'" & Replace("" & .Rows(iCnt)("KeyWord"), "'", "''", 1, -1, CompareMethod.Text) & "'," & _
						 "'" & Format((CDate("" & .Rows(iCnt)("KeyDate"))), "yyyy/MM/dd HH:mm:ss") & "')"
						clsCmd_NewDB1.CommandText = sSql
						clsCmd_NewDB1.ExecuteNonQuery()
					Next iCnt
				End With
			End If

			'   新しいデータベースにヒストリーを入れる
			If chkHistory.Checked = True Then
				With clsDataSet.Tables("t_History")
					For iCnt = 0 To .Rows.Count - 1
						' Fifteen columns are read, but sixteen values are inserted. An empty
						' string goes in just before SetName to fill the extra column in the new
						' table.
						sSql = "INSERT INTO TestLogIndex" & " VALUES(" & _
						 .Rows(iCnt)("TestKey") & "," & _
						 "" & .Rows(iCnt)("TestID") & "," & _
						 "'" & Format((CDate("" & .Rows(iCnt)("Date"))), "yyyy/MM/dd HH:mm:ss") & "'," & _
						 "'" & Replace("" & .Rows(iCnt)("FileNo"), "'", "''", 1, -1, CompareMethod.Text) & "'," & _
						 "'" & Replace("" & .Rows(iCnt)("NendoCode"), "'", "''", 1, -1, CompareMethod.Text) & "'," & _
						 "'" & Replace("" & .Rows(iCnt)("Daigakumei"), "'", "''", 1, -1, CompareMethod.Text) & "'," & _
						 "'" & Replace("" & .Rows(iCnt)("NitteiHoushiki"), "'", "''", 1, -1, CompareMethod.Text) & "'," & _
						 "'" & Replace("" & .Rows(iCnt)("GakubuGakka"), "'", "''", 1, -1, CompareMethod.Text) & "'," & _
						 "'" & Replace("" & .Rows(iCnt)("MondaiNo"), "'", "''", 1, -1, CompareMethod.Text) & "'," & _
						 "'" & Replace("" & .Rows(iCnt)("FindItems"), "'", "''", 1, -1, CompareMethod.Text) & "'," & _
						 "'" & Replace("" & .Rows(iCnt)("TestMemo"), "'", "''", 1, -1, CompareMethod.Text) & "'," & _
						 "'" & Replace("" & .Rows(iCnt)("DaimonNo"), "'", "''", 1, -1, CompareMethod.Text) & "'," & _
						 "'" & Replace("" & .Rows(iCnt)("KousyuName"), "'", "''", 1, -1, CompareMethod.Text) & "'," & _
						 "'" & Replace("" & .Rows(iCnt)("PrefName"), "'", "''", 1, -1, CompareMethod.Text) & "'," & _
						 "'','" & Replace("" & .Rows(iCnt)("SetName"), "'", "''", 1, -1, CompareMethod.Text) & "'" & _
						 ")"
						clsCmd_NewDB1.CommandText = sSql
						clsCmd_NewDB1.ExecuteNonQuery()
					Next iCnt
				End With
			End If

			'   新しいデータベースにメインメモを入れる
			If chkMainMemo.Checked = True Then
				'   データベースを開く
				If bUnitDB = True Then
					clsConn_NewDB3.Open()
					bOpen3 = True
					clsCmd_NewDB2.Connection = clsConn_NewDB3
				Else
					clsConn_NewDB2.Open()
					bOpen2 = True
					clsCmd_NewDB2.Connection = clsConn_NewDB2
				End If

				With clsDataSet.Tables("t_MainMemo")
					For iCnt = 0 To .Rows.Count - 1
						' A blank memo is replaced by a single space, so each UPDATE can write
						' both columns even when only one held text.
						If "" & .Rows(iCnt)("MainMemo") = "" Then
							.Rows(iCnt)("MainMemo") = " "
						End If
						If "" & .Rows(iCnt)("ExtraMemo") = "" Then
							.Rows(iCnt)("ExtraMemo") = " "
						End If

						' Updates match on FileID together with DaimonID. Rows missing from the
						' target change nothing and raise no error.
						sSql = "UPDATE MainIndex " & _
						 "SET " & _
						 "MainMemo='" & Replace("" & .Rows(iCnt)("MainMemo"), "'", "''", 1, -1, CompareMethod.Text) & "'," & _
						 "ExtraMemo='" & Replace("" & .Rows(iCnt)("ExtraMemo"), "'", "''", 1, -1, CompareMethod.Text) & "' " & _
						 "WHERE " & _
						 "FileID=" & .Rows(iCnt)("FileID") & " " & _
						 "AND " & _
						 "DaimonID=" & .Rows(iCnt)("DaimonID")

						clsCmd_NewDB2.CommandText = sSql
						clsCmd_NewDB2.ExecuteNonQuery()
					Next iCnt
				End With

				If bUnitDB = True Then
					clsConn_NewDB3.Close()
					bOpen3 = False
				Else
					clsConn_NewDB2.Close()
					bOpen2 = False
				End If
			End If

			' This connection is not needed past this point. The unit step below opens only the
			' _Update file.
			clsConn_NewDB1.Close()

			'   ユニット法の場合、分割したマスター部分に更新用の修正済みデータを上書きして、更新履歴を付加
			If bUnitDB = True Then
				'   データベースを開く
				clsConn_NewDB3.Open()
				bOpen3 = True
				clsCmd_NewDB2.Connection = clsConn_NewDB3

				'   更新履歴の付加
				sSql = "UPDATE MainIndex " & _
				 "SET " & _
				 "UpdateDate=#" & Format(Now, "yyyy/MM/dd") & "# " & _
				 "WHERE UpdateVer=2"
				clsCmd_NewDB2.CommandText = sSql
				clsCmd_NewDB2.ExecuteNonQuery()

				'   データベースを閉じる
				clsConn_NewDB3.Close()
				bOpen3 = False

				' The master is renamed to a timestamped backup, the update file takes the
				' master's name, and the backup is deleted. A failed rename puts the master back
				' and is reported; a failed delete is ignored.
				Try
					' The second-precision timestamp keeps each backup name distinct from earlier
					' runs.
					sBackup = sClone & "_" & Format(Now, "yyyyMMddHHmmss")
					Rename(sClone, sBackup)
					Rename(sRenamed, sClone)
				Catch ex As Exception
					If File.Exists(sBackup) AndAlso Not File.Exists(sClone) Then
						Rename(sBackup, sClone)
					End If
					' Rethrowing sends the rename failure to the outer handler, which shows the
					' error message.
					Throw
				End Try
				Try
					Kill(sBackup)
				Catch ex As Exception
				End Try
			End If

			' This message is shown only when every step above has succeeded.
			MsgBox("データベースの更新が完了しました。", MsgBoxStyle.Information, "メッセージ")
		Catch ex As Exception
			' The flags record which connections are still open, so only those are closed before
			' the error is shown.
			If bOpen1 = True Then
				clsConn_NewDB1.Close()
			End If
			If bOpen2 = True Then
				clsConn_NewDB2.Close()
			End If
			If bOpen3 = True Then
				clsConn_NewDB3.Close()
			End If

			MessageBox.Show("frmSucceedDB:UpdateNewDB：" & Err.Number & ControlChars.CrLf & _
			 Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try

	End Sub

End Class
