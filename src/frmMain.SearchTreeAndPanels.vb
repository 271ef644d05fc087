' Holds the search-condition and search-tree handling of the main form, plus several small panel
' buttons. ClearJoken resets every condition control and reloads the full result list. The
' search-tree grid's columns are the steps of a search history: a header click
' (GetSearchTreeItem), Back or Forward sets pb_iSearchTreeIndex. That index selects a query from
' pb_sSQLHistory into pb_sSQLstring, and the code then reruns GetRecords and ShowRecords and
' refreshes the tree. The remaining handlers toggle read-only memo boxes and the history panel,
' fill the cascading category lists from BunruiIndex, and detect multi-row selection in two grids.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
	
	'************************************************
	'**処理
	'************************************************
	Private Sub ClearJoken()
		
		'カーソル選択をDummyBoxへ遷移
		Me.ActiveControl = txtDummy
		
		'マウスポインタをビジー状態にする
		Dim Ccursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
		' The previous cursor is kept in Ccursor so it can be restored both in the Catch block and
		' after the Try.
		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
		
		' Lets pending messages run, so the focus move to txtDummy and the wait cursor take effect
		' before the slower reset and query work begins.
		Application.DoEvents()
		
		' Any failure during the reset shows Err.Number and Err.Description in a message box; the
		' cursor is restored either way.
		Try
			
			'検索Tree初期化
			Call InitSearchTree()
			
			'Where条件初期化
			Call InitSQL()
			
			'ワード検索の初期設定
			Call SetDaibunruiWord()
			
			'チェック関連
			chkJKNendo2012.checked = False
			' Every year box from 2012 down to 2000 is cleared, along with the school-type,
			' negation and list selections.
			chkJKNendo2011.checked = False
			chkJKNendo2010.checked = False
			chkJKNendo2009.checked = False
			chkJKNendo2008.checked = False
			chkJKNendo2007.checked = False
			chkJKNendo2006.checked = False
			chkJKNendo2005.checked = False
			chkJKNendo2004.checked = False
			chkJKNendo2003.checked = False
			chkJKNendo2002.checked = False
			chkJKNendo2001.checked = False
			chkJKNendo2000.checked = False
			chkJKKousyuSiritu.checked = False
			chkJKKousyuCenter.checked = False
			chkJKKousyuKokuritu.checked = False
			chkJKKousyuKouritu.checked = False
			chkJKMondaiNaiyouNot.checked = False
			' SelectedIndex -1 removes the selection but keeps the list items, unlike the
			' dependent combos below.
			lboxJKNanido.SelectedIndex = -1
			chkJKNanidoNot.checked = False
			lboxJKKaitou.SelectedIndex = -1
			chkJKKaitouNot.checked = False
			
			'フリーワードと仮名
			cboFreeWord.Text = ""
			' The kana combo's items depend on the chosen kana row, so its items are cleared
			' rather than just deselected.
			cmbJKKanaGyou.SelectedIndex = -1
			cmbJKKana.Items.Clear()
			cmbJKKana.Text = ""
			
			'系等と分野
			cmbJKKeitou.SelectedIndex = -1
			' As with kana, the field combo's items depend on the system selection, so they are
			' emptied along with its text.
			cmbJKBunya.Items.Clear()
			cmbJKBunya.Text = ""
			
			'地域と都道府県
			cmbJKchiiki.SelectedIndex = -1
			' The prefecture combo's items depend on the region, so both are reset together.
			cmbJKTodoufuken.Items.Clear()
			cmbJKTodoufuken.Text = ""
			
			'全レコード取得
			Dim MaxRecord As Integer
			' With the conditions just reset, GetRecords reloads dgResult. Unlike the tree
			' navigation handlers, no message is shown when the count is zero.
			MaxRecord = GetRecords(dgResult)
			
			' Pumps messages so the grid repaints before ShowRecords runs.
			System.Windows.Forms.Application.DoEvents()
			
			'レコード表示(結果一覧)
			Call ShowRecords()
			
		Catch myError As Exception
			' The cursor is restored before the modal error box so the dialog is not shown under a
			' wait cursor.
			System.Windows.Forms.Cursor.Current = Ccursor
			System.Windows.Forms.MessageBox.Show("frmMain:ClearJoken：" & Err.Number & ControlChars.CrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			
		End Try
		
		'************************************************
		'**終了処理
		'************************************************
		System.Windows.Forms.Cursor.Current = Ccursor
		
	End Sub
	
	''' <summary>
	''' Makes only the tree columns up to the current step visible, each sized to its header text.
	''' For example, with pb_iSearchTreeIndex = 2 and LBound 0, columns "0", "1" and "2" are
	''' measured and every later column stays at width 0. Column styles are looked up by the string
	''' form of the index, so their mapping names must be "0", "1", and so on.
	''' </summary>
	Private Sub grdSearchTree_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdSearchTree.Resize
		
		
		Dim i As Integer
		Dim g As System.Drawing.Graphics
		
		Try
			
			With grdSearchTree
				' A Graphics object from the grid is needed to measure header text in HeaderFont;
				' it is disposed in Finally.
				g = .CreateGraphics
				
				'非表示列
				For i = LBound(pv_sSTColumn) To UBound(pv_sSTColumn)
					' First pass hides every column, so no width from an earlier, longer history
					' survives.
					grdSearchTree.TableStyles(0).GridColumnStyles.Item(CStr(i)).Width = 0
				Next 
				'表示列
				For i = LBound(pv_sSTColumn) To UBound(pv_sSTColumn)
					' Columns past the current step stay hidden, which is how going Back visually
					' shortens the tree.
					If i > pb_iSearchTreeIndex Then
						grdSearchTree.TableStyles(0).GridColumnStyles.Item(CStr(i)).Width = 0
					Else
						' Width is the measured header width plus APPEND_ITEMWIDTH, converted with
						' CInt, which rounds to the nearest integer.
						grdSearchTree.TableStyles(0).GridColumnStyles.Item(CStr(i)).Width = CInt(g.MeasureString(pv_sSTColumn(i), grdSearchTree.HeaderFont).Width + APPEND_ITEMWIDTH)
					End If
				Next 
			End With
			
		Catch
			
		Finally
			' g stays Nothing if CreateGraphics failed, so the check avoids disposing a missing
			' object; all other errors in this handler are silently ignored.
			If Not g Is Nothing Then g.Dispose()
		End Try
		
	End Sub
	
	''' <summary>
	''' Together with MouseUp, this forms a header click that must start and end on the same column.
	''' A left press anywhere not over a data row (hit Row = -1, for example the header) records the
	''' column in pv_iSTMouseDownCol; any other press stores -1.
	''' </summary>
	Private Sub grdSearchTree_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchTree.MouseDown
		
		Try
			
			'過去の履歴を検索
			Dim hti As DataGrid.HitTestInfo
			hti = DirectCast(sender, DataGrid).HitTest(e.X, e.Y)
			
			'選択項目があるときのみ処理を行う
			If (e.Button = MouseButtons.Left And hti.Row = -1) Then
				pv_iSTMouseDownCol = hti.Column
			Else
				pv_iSTMouseDownCol = -1
			End If
			
		Catch myError As Exception
			System.Windows.Forms.MessageBox.Show("frmMain:grdSearchTree_MouseDown：" & Err.Number & ControlChars.CrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			
		End Try
		
	End Sub
	
	''' <summary>
	''' Fires the tree jump only when the left button is released over the same column the press
	''' started on. For example, pressing on column 2 and releasing on column 3 does nothing.
	''' </summary>
	Private Sub grdSearchTree_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchTree.MouseUp
		
		Try
			'過去の履歴を検索
			Dim hti As DataGrid.HitTestInfo
			hti = DirectCast(sender, DataGrid).HitTest(e.X, e.Y)
			
			'選択項目があるときのみ処理を行う
			If (e.Button = MouseButtons.Left And hti.Column = pv_iSTMouseDownCol And pv_iSTMouseDownCol <> -1) Then
				GetSearchTreeItem(pv_iSTMouseDownCol)
			End If
			
			' Always cleared afterwards, so a later release cannot reuse a stale press.
			pv_iSTMouseDownCol = -1
			
		Catch myError As Exception
			System.Windows.Forms.MessageBox.Show("frmMain:grdSearchTree_MouseDown：" & Err.Number & ControlChars.CrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			
		End Try
		
	End Sub
	
	''' <summary>
	''' Jumps the search to tree step iItemNo: recolours the tree, runs the stored query for that
	''' step, shows results, then saves the where history, the undo state and the tree column
	''' widths, in that order.
	''' </summary>
	Private Sub GetSearchTreeItem(ByVal iItemNo As Integer)
		
		
		'カーソル選択をDummyBoxへ遷移
		Me.ActiveControl = txtDummy
		
		'マウスポインタをビジー状態にする
		Dim Ccursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
		' The wait cursor is set only after the saved cursor is captured, so the restore at the
		' end returns to the original.
		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
		
		System.Windows.Forms.Application.DoEvents()
		
		Try
			'効果音
			Call PlaySound("Click4.wav")
			
			'レコード反映
			pb_iSearchTreeIndex = iItemNo
			'レコードの色設定
			Call SetColorSearchTree(pb_iSearchTreeIndex)
			
			'レコード取得
			pb_iSQLHistoryCount = pb_iSearchTreeIndex
			' The tree column index doubles as the slot in pb_sSQLHistory, so pb_iSQLHistoryCount
			' and pb_iSearchTreeIndex are kept equal here.
			pb_sSQLstring = pb_sSQLHistory(pb_iSQLHistoryCount)
			
			Dim MaxRecord As Integer
			' GetRecords fills dgResult from pb_sSQLstring and returns the row count used for the
			' empty-result warning.
			MaxRecord = GetRecords(dgResult)
			
			System.Windows.Forms.Application.DoEvents()
			
			'レコード表示(結果一覧)
			Call ShowRecords()
			
			'検索0件の場合
			If MaxRecord = 0 Then
				' Zero rows still leave the tree moved to the chosen step; only a warning is
				' shown.
				MsgBox("該当するデータが１件もありません。", MsgBoxStyle.Exclamation, "エラー")
			End If
			
			'Where条件保存
			SetWhereHistory(pb_sSQLstring)
			
			'UNDO設定
			pv_sNowJK = GetSearchTreeJK()
			
			'SearchTree設定変更
			Call ResizeSearchTree()
			
		Catch myError As Exception
			System.Windows.Forms.Cursor.Current = Ccursor
			' Cursor is restored before the error dialog; the trailing restore after the Try runs
			' as well.
			System.Windows.Forms.MessageBox.Show("frmMain:GetSearchTreeItem：" & Err.Number & ControlChars.CrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			
		End Try
		
		'************************************************
		'**終了処理
		'************************************************
		System.Windows.Forms.Cursor.Current = Ccursor
		
	End Sub
	
	''' <summary>
	''' Steps the search tree one column left and reruns that step's stored query, following the
	''' same sequence as GetSearchTreeItem.
	''' </summary>
	Private Sub btnJKBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKBack.Click
		
		'カーソル選択をDummyBoxへ遷移
		Me.ActiveControl = txtDummy
		
		'デフォルトボタンの変更動作のため
		System.Windows.Forms.Application.DoEvents()
		
		
		'他底の場合は中止
		If pb_iSearchTreeIndex = 0 Then
			' At the first step there is nothing to go back to, so the handler returns before
			' changing the cursor or playing a sound.
			Exit Sub
		End If
		
		'マウスポインタをビジー状態にする
		Dim Ccursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
		
		System.Windows.Forms.Application.DoEvents()
		
		Try
			'効果音
			Call PlaySound("Click4.wav")
			
			'レコード反映
			pb_iSearchTreeIndex = pb_iSearchTreeIndex - 1
			' Guards the index against going below zero.
			If pb_iSearchTreeIndex < 0 Then pb_iSearchTreeIndex = 0
			
			'レコードの色設定
			Call SetColorSearchTree(pb_iSearchTreeIndex)
			
			'レコード取得
			pb_iSQLHistoryCount = pb_iSearchTreeIndex
			' Index 0 loads pb_sSQLHistory(0), the first recorded query.
			pb_sSQLstring = pb_sSQLHistory(pb_iSQLHistoryCount)
			
			Dim MaxRecord As Integer
			MaxRecord = GetRecords(dgResult)
			
			System.Windows.Forms.Application.DoEvents()
			
			'レコード表示(結果一覧)
			Call ShowRecords()
			
			'検索0件の場合
			If MaxRecord = 0 Then
				MsgBox("該当するデータが１件もありません。", MsgBoxStyle.Exclamation, "エラー")
			End If
			
			'Where条件保存
			SetWhereHistory(pb_sSQLstring)
			
			'UNDO設定
			pv_sNowJK = GetSearchTreeJK()
			
			'SearchTree設定変更
			Call ResizeSearchTree()
			
		Catch myError As Exception
			'カーソル設定
			System.Windows.Forms.Cursor.Current = Ccursor
			
			' Reports the error with this handler's name so the source can be told apart from the
			' similar tree handlers.
			System.Windows.Forms.MessageBox.Show("frmMain:btnJKBack_Click：" & Err.Number & ControlChars.CrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			
		End Try
		
		'************************************************
		'**終了処理
		'************************************************
		System.Windows.Forms.Cursor.Current = Ccursor
		
	End Sub
	
	''' <summary>
	''' Steps the search tree one column right, allowed only while a later column exists in the tree
	''' grid's table.
	''' </summary>
	Private Sub btnJKForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKForward.Click
		
		'カーソル選択をDummyBoxへ遷移
		Me.ActiveControl = txtDummy
		
		'デフォルトボタンの変更動作のため
		System.Windows.Forms.Application.DoEvents()
		
		'検索Treeがあるかチェック
		Dim ds As DataSet
		Dim dt As DataTable
		Dim i As Integer
		
		'データソースを取得するためのコード
		ds = CType(grdSearchTree.DataSource, DataSet)
		' The tree grid is bound to a DataSet plus DataMember; the number of columns in that table
		' is the number of recorded steps.
		dt = ds.Tables(grdSearchTree.DataMember)
		i = dt.Columns.Count
		' With one column or none there is no step to move forward to.
		If i <= 1 Then Exit Sub
		
		'レコードが右端にある場合は中止する
		If pb_iSearchTreeIndex + 1 >= i Then
			' For example, with 3 columns and index 2, 2 + 1 >= 3, so the handler stops at the
			' right edge.
			Exit Sub
		End If
		
		'マウスポインタをビジー状態にする
		Dim Ccursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
		
		System.Windows.Forms.Application.DoEvents()
		
		Try
			'効果音
			Call PlaySound("Click4.wav")
			
			'レコード反映
			pb_iSearchTreeIndex = pb_iSearchTreeIndex + 1
			
			'レコードの色設定
			Call SetColorSearchTree(pb_iSearchTreeIndex)
			
			'レコード取得
			pb_iSQLHistoryCount = pb_iSearchTreeIndex
			' The new index selects the next stored query; the history array must have an entry
			' for every tree column.
			pb_sSQLstring = pb_sSQLHistory(pb_iSQLHistoryCount)
			
			Dim MaxRecord As Integer
			MaxRecord = GetRecords(dgResult)
			
			System.Windows.Forms.Application.DoEvents()
			
			'レコード表示(結果一覧)
			Call ShowRecords()
			
			'検索0件の場合
			If MaxRecord = 0 Then
				MsgBox("該当するデータが１件もありません。", MsgBoxStyle.Exclamation, "エラー")
			End If
			
			'Where条件保存
			SetWhereHistory(pb_sSQLstring)
			
			'UNDO設定
			pv_sNowJK = GetSearchTreeJK()
			
			'SearchTree設定変更
			Call ResizeSearchTree()
			
		Catch myError As Exception
			'カーソル設定
			System.Windows.Forms.Cursor.Current = Ccursor
			
			' The cursor is restored here and again after the Try, so both paths end with the
			' original cursor.
			System.Windows.Forms.MessageBox.Show("frmMain:btnJKForward_Click：" & Err.Number & ControlChars.CrLf & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			
		End Try
		
		'************************************************
		'**終了処理
		'************************************************
		'カーソル設定
		System.Windows.Forms.Cursor.Current = Ccursor
		
	End Sub
	
	''' <summary>
	''' Plays the click sound and then runs the full condition reset.
	''' </summary>
	Private Sub btnClearJoken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearJoken.Click
		
		Call PlaySound("Click4.wav")
		Call ClearJoken()
		
	End Sub
	
	'SearchTreeエリア（左ボタン）
	Private Sub btnJKBack2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJKBack2.Click
		' The secondary tree-area button reuses btnJKBack's handler through PerformClick, so both
		' buttons share the same bounds checks.
		btnJKBack.PerformClick()
	End Sub
	
	'SearchTreeエリア（クリアボタン）
	Private Sub btnClearJoken2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearJoken2.Click
		' Delegates to btnClearJoken so the sound and reset logic live in one place.
		btnClearJoken.PerformClick()
	End Sub
	
	'（簡潔表示）拡大縮小ボタン
	Private Sub btnSizeKaniHyouji_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSizeKaniHyouji.Click
		
		'カーソル選択をDummyBoxへ遷移
		Me.ActiveControl = txtDummy
		
		'デフォルトボタンの変更動作のため
		System.Windows.Forms.Application.DoEvents()
		
		Call PlaySound("Type.wav")
		' The resize button simply triggers the MenuEMaxMin menu item.
		MenuEMaxMin.PerformClick()
	End Sub
	
	'（簡潔表示）ロックボタン
	Private Sub btnLockKaniHyouji_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLockKaniHyouji.Click
		
		'カーソル選択をDummyBoxへ遷移
		Me.ActiveControl = txtDummy
		
		'デフォルトボタンの変更動作のため
		System.Windows.Forms.Application.DoEvents()
		
		Call PlaySound("Type.wav")
		
		' Toggles the simple-view text box between locked and editable. Unlocking shows image 1,
		' the unlock tip and a LightYellow background; locking shows image 0, the lock tip and
		' White.
		With btnLockKaniHyouji
			If rtxtKaniHyouji.ReadOnly Then
				.BackgroundImage = imgLockText.Images.Item(1)
				'ツールチップ
				ToolTip1.SetToolTip(btnLockKaniHyouji, TIPS_BTNUNLOCK)
				'テキストボックスの入力制限
				rtxtKaniHyouji.BackColor = System.Drawing.Color.LightYellow
				rtxtKaniHyouji.ReadOnly = False
			Else
				.BackgroundImage = imgLockText.Images.Item(0)
				'ツールチップ
				ToolTip1.SetToolTip(btnLockKaniHyouji, TIPS_BTNLOCK)
				'テキストボックスの入力制限
				rtxtKaniHyouji.BackColor = System.Drawing.Color.White
				rtxtKaniHyouji.ReadOnly = True
			End If
		End With
		
	End Sub
	
	'（追加情報）ロックボタン
	Private Sub btnLockBikou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLockBikou.Click
		
		'カーソル選択をDummyBoxへ遷移
		Me.ActiveControl = txtDummy
		
		'デフォルトボタンの変更動作のため
		System.Windows.Forms.Application.DoEvents()
		
		Call PlaySound("Type.wav")
		
		' Same lock toggle as the simple view, applied to txtBikou.
		With btnLockBikou
			If txtBikou.ReadOnly Then
				.BackgroundImage = imgLockText.Images.Item(1)
				'ツールチップ
				ToolTip1.SetToolTip(btnLockBikou, TIPS_BTNUNLOCK)
				'テキストボックスの入力制限
				txtBikou.BackColor = System.Drawing.Color.LightYellow
				txtBikou.ReadOnly = False
			Else
				.BackgroundImage = imgLockText.Images.Item(0)
				'ツールチップ
				ToolTip1.SetToolTip(btnLockBikou, TIPS_BTNLOCK)
				'テキストボックスの入力制限
				txtBikou.BackColor = System.Drawing.Color.White
				txtBikou.ReadOnly = True
			End If
		End With
		
	End Sub
	
	'（メモ）ロックボタン
	Private Sub btnLockMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLockMemo.Click
		
		'カーソル選択をDummyBoxへ遷移
		Me.ActiveControl = txtDummy
		
		'デフォルトボタンの変更動作のため
		System.Windows.Forms.Application.DoEvents()
		
		Call PlaySound("Type.wav")
		
		' Same lock toggle, applied to txtMemo.
		With btnLockMemo
			If txtMemo.ReadOnly Then
				.BackgroundImage = imgLockText.Images.Item(1)
				'ツールチップ
				ToolTip1.SetToolTip(btnLockMemo, TIPS_BTNUNLOCK)
				'テキストボックスの入力制限
				txtMemo.BackColor = System.Drawing.Color.LightYellow
				txtMemo.ReadOnly = False
			Else
				.BackgroundImage = imgLockText.Images.Item(0)
				'ツールチップ
				ToolTip1.SetToolTip(btnLockMemo, TIPS_BTNLOCK)
				'テキストボックスの入力制限
				txtMemo.BackColor = System.Drawing.Color.White
				txtMemo.ReadOnly = True
			End If
		End With
		
	End Sub
	
	''' <summary>
	''' Clicking the preview tab only moves focus to txtDummy.
	''' </summary>
	Private Sub TabCtrPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabCtrPreview.Click
		
		'カーソル選択をDummyBoxへ遷移
		Me.ActiveControl = txtDummy
		
		'デフォルトボタンの変更動作のため
		System.Windows.Forms.Application.DoEvents()
		
	End Sub
	
	'左部分
	Private Sub PanelHistoryControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelHistoryControl.Click
		' The panel strip acts as a larger click target for the same show/hide toggle as the
		' button.
		ControlHistory()
	End Sub
	
	Private Sub PanelHistoryControl_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelHistoryControl.MouseEnter
		' Image indices 0/1 are the shown state normal/hover and 2/3 the hidden state
		' normal/hover, chosen by MenuESearchCommand.Checked.
		If MenuESearchCommand.Checked = True Then
			btnHistoryControl.ImageIndex = 1
		Else
			btnHistoryControl.ImageIndex = 3
		End If
	End Sub
	
	Private Sub PanelHistoryControl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelHistoryControl.MouseLeave
		' Leaving restores the non-hover image for the current state.
		If MenuESearchCommand.Checked = True Then
			btnHistoryControl.ImageIndex = 0
		Else
			btnHistoryControl.ImageIndex = 2
		End If
	End Sub
	
	Private Sub btnHistoryControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHistoryControl.Click
		
		'カーソル選択をDummyBoxへ遷移
		Me.ActiveControl = txtDummy
		
		'デフォルトボタンの変更動作のため
		System.Windows.Forms.Application.DoEvents()
		
		' Focus is moved before toggling so no text control keeps focus inside a panel that may be
		' hidden.
		ControlHistory()
		
	End Sub
	
	Private Sub btnHistoryControl_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHistoryControl.MouseEnter
		If MenuESearchCommand.Checked = True Then
			btnHistoryControl.ImageIndex = 1
		Else
			btnHistoryControl.ImageIndex = 3
		End If
	End Sub
	
	Private Sub btnHistoryControl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHistoryControl.MouseLeave
		If MenuESearchCommand.Checked = True Then
			btnHistoryControl.ImageIndex = 0
		Else
			btnHistoryControl.ImageIndex = 2
		End If
	End Sub
	
	''' <summary>
	''' MenuESearchCommand.Checked stores whether PanelLeftBaseMid is visible; each call flips it
	''' together with the button image and both tooltips.
	''' </summary>
	Private Sub ControlHistory()
		
		If MenuESearchCommand.Checked = True Then
			
			'フレーム非表示
			PanelLeftBaseMid.Visible = False
			
			'画像変更(閉じる)
			btnHistoryControl.ImageIndex = 2
			
			'ツールチップ
			ToolTip1.SetToolTip(btnHistoryControl, TIPS_SRCHHIDE)
			' Both the button and the surrounding panel get the same tip, since either one
			' toggles.
			ToolTip1.SetToolTip(PanelHistoryControl, TIPS_SRCHHIDE)
			
			MenuESearchCommand.Checked = False
			
		Else
			
			'フレーム表示
			PanelLeftBaseMid.Visible = True
			
			'画像変更(開く)
			btnHistoryControl.ImageIndex = 0
			
			'ツールチップ
			ToolTip1.SetToolTip(btnHistoryControl, TIPS_SRCHSHOW)
			ToolTip1.SetToolTip(PanelHistoryControl, TIPS_SRCHSHOW)
			
			' The menu check is updated last, after the panel and image have been changed to match
			' it.
			MenuESearchCommand.Checked = True
			
		End If
		
	End Sub
	
	'ワード検索
	Private Sub lboxJKDaibunrui_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxJKDaibunrui.SelectedIndexChanged
		
		' Drives the category cascade. A single top-level selection looks up its DaiBunruiCode and
		' fills the middle list with its Lebel=2 entries ordered by BunruiCode; any other
		' selection count clears and disables both lower lists.
		Dim di As Integer
		Dim sSql1 As String
		Dim sSql2 As String
		
		'リストから要素が複数選択されているかをチェック
		Select Case lboxJKDaibunrui.SelectedIndices.Count
			
			Case 1
				'複数選択ではない
				lboxJKCyubunrui.Enabled = True
				lboxJKSyoubunrui.Enabled = True
			' Case Else also covers zero selected items, so deselecting everything disables the
			' lower lists too.
			Case Else
				'複数選択されている場合、プルダウンをクリア、使用不可
				lboxJKCyubunrui.Items.Clear()
				lboxJKCyubunrui.Enabled = False
				lboxJKSyoubunrui.Items.Clear()
				lboxJKSyoubunrui.Enabled = False
				Exit Sub
		End Select
		
		
		'選択された大分類の大分類コードを取得
		sSql1 = ""
		sSql1 = sSql1 & "SELECT "

		sSql1 = sSql1 & "DaiBunruiCode "

		sSql1 = sSql1 & "FROM "
		sSql1 = sSql1 & "BunruiIndex "
		' Single quotes in the item text are doubled so the name stays one SQL string literal.
		sSql1 = sSql1 & "WHERE BunruiName2 = '" & Replace(CStr(lboxJKDaibunrui.SelectedItem), "'", "''") & "'"
		
		' The code is read from the first row and column of the lookup result.
		di = CInt(GetDataTable(sSql1).Rows(0).Item(0))
		
		'プルダウン設定（中分類）
		sSql2 = ""
		sSql2 = sSql2 & "SELECT "
		
		sSql2 = sSql2 & "BunruiName2 "
		
		sSql2 = sSql2 & "FROM "
		sSql2 = sSql2 & "BunruiIndex "
		
		sSql2 = sSql2 & "WHERE "
		sSql2 = sSql2 & "Lebel=2 "
		' di is an Integer, so it is appended unquoted.
		sSql2 = sSql2 & "AND DaiBunruiCode = " & di
		
		sSql2 = sSql2 & " ORDER BY "
		sSql2 = sSql2 & "BunruiCode"

		Call SetCmbWord(sSql2, lboxJKCyubunrui)
		
	End Sub
	
	'ワード検索
	Private Sub lboxJKCyubunrui_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxJKCyubunrui.SelectedIndexChanged
		
		' Second level of the cascade: one selected middle item fills the bottom list with Lebel=1
		' rows that share its ChuBunruiCode; any other count clears and disables the bottom list.
		Dim ci As Integer
		Dim sSql1 As String
		Dim sSql2 As String
		
		'リストから要素が複数選択されているかをチェック
		Select Case lboxJKCyubunrui.SelectedIndices.Count
			
			Case 1
				'複数選択ではない
				lboxJKSyoubunrui.Enabled = True
			Case Else
				'複数選択されている場合、プルダウンをクリア、使用不可
				lboxJKSyoubunrui.Items.Clear()
				lboxJKSyoubunrui.Enabled = False
				Exit Sub
		End Select
		
		'選択された中分類の中分類コードを取得
		sSql1 = ""
		sSql1 = sSql1 & "SELECT "
		
		sSql1 = sSql1 & "ChuBunruiCode "

		sSql1 = sSql1 & "FROM "
		sSql1 = sSql1 & "BunruiIndex "
		' Quotes are doubled, as in the top-level lookup.
		sSql1 = sSql1 & "WHERE BunruiName2 = '" & Replace(CStr(lboxJKCyubunrui.SelectedItem), "'", "''") & "'"
		
		ci = CInt(GetDataTable(sSql1).Rows(0).Item(0))
		
		'プルダウン設定（小分類）
		sSql2 = ""
		sSql2 = sSql2 & "SELECT "
		
		sSql2 = sSql2 & "BunruiName2 "
		
		sSql2 = sSql2 & "FROM "
		sSql2 = sSql2 & "BunruiIndex "
		
		sSql2 = sSql2 & "WHERE "
		sSql2 = sSql2 & "Lebel=1 "
		' ci is numeric and appended without quotes; results are ordered by BunruiCode.
		sSql2 = sSql2 & "AND ChuBunruiCode = " & ci

		sSql2 = sSql2 & " ORDER BY "
		sSql2 = sSql2 & "BunruiCode"

		Call SetCmbWord(sSql2, lboxJKSyoubunrui)
		
	End Sub
	
	'問題内容の検索内容（否定）
	Private Sub lblJKMondaiNaiyouNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblJKMondaiNaiyouNot.Click
		' Clicking the label flips its checkbox, giving the negation option a larger click target.
		chkJKMondaiNaiyouNot.Checked = Not chkJKMondaiNaiyouNot.Checked
	End Sub
	
	'（否定）
	Private Sub lblJKNanidoNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblJKNanidoNot.Click
		chkJKNanidoNot.Checked = Not chkJKNanidoNot.Checked
	End Sub
	
	'（否定）
	Private Sub lblJKKaitouNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblJKKaitouNot.Click
		chkJKKaitouNot.Checked = Not chkJKKaitouNot.Checked
	End Sub
	
	'（入力情報）
	Private Sub btnInpHistry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInpHistry.Click
		Call PlaySound("Click4.wav")
		' The import button delegates to the MenuTHistoryInp menu item after the click sound.
		MenuTHistoryInp.PerformClick()
	End Sub
	
	'（入力情報）
	Private Sub btnExpHistry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpHistry.Click
		Call PlaySound("Click4.wav")
		MenuTHistoryExp.PerformClick()
	End Sub
	
	'（検索結果）
	Private Sub btnExpResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpResult.Click
		Call PlaySound("Click4.wav")
		' After the results export menu runs, grdResultActive is called.
		MenuTResultExp.PerformClick()
		
		'アクティブ
		Call grdResultActive()
		
	End Sub
	
	''' <summary>
	''' Returns True when at least two rows of dgResult are selected and False otherwise, including
	''' on error. The current cell is saved and reassigned before either exit, and layout is
	''' suspended while scanning.
	''' </summary>
	Private Function IsMultiSelectedResult() As Boolean
		
		Dim b As Boolean = False
		
		Dim Rcount As Integer
		Dim r, c As Object
		Dim i, j As Integer
		
		Try
			
			'効率化のため行う
			With dgResult
				.SuspendLayout()
				
				'現在アクティブになっているセルがあればその位置を退避
				r = .CurrentCell.RowNumber
				' Row and column of the current cell are saved so that the same cell can be
				' reassigned on both exit paths.
				c = .CurrentCell.ColumnNumber
				
				'データソースに設定しているデータビューが保持する行数を取得
				Rcount = .BindingContext(.DataSource, .DataMember).Count
				
				'複数選択行をチェック
				For i = 0 To Rcount - 1
					' Finds the first selected row i, then looks for another after it. For
					' example, with Rcount = 5 and rows 1 and 3 selected, i = 1 matches, j = 2
					' fails, j = 3 matches, giving True.
					If .IsSelected(i) = True Then
						For j = i + 1 To Rcount - 1
							If .IsSelected(j) = True Then
								'Isselected で複数選択されているかどうかを判定
								'複数選択の場合はCurrentCell は読み込み遅延を解除する
								.CurrentCell = New DataGridCell(CInt(r), CInt(c))
								' Layout is resumed before the early return so the grid is not
								' left suspended.
								.ResumeLayout()
								b = True
								Return b
							End If
						Next 
					End If
				Next 
				
				'複数選択ではないので選択色リセット
				.CurrentCell = New DataGridCell(CInt(r), CInt(c))
				.ResumeLayout()
				
			End With
			
		Catch myError As Exception
			
			' b is set True only right before its Return, so on any exception the function reports
			' False after the message.
			MessageBox.Show("(IsMultiSelectedResult)エラー番号：" & Err.Number & VB.vbCrLf & Err.Description, "エラー")
			
		End Try
		
		Return b
		
	End Function
	
	''' <summary>
	''' Same two-selected-rows check as IsMultiSelectedResult, applied to dgWel.
	''' </summary>
	Private Function IsMultiSelectedTray() As Boolean
		
		Dim b As Boolean = False
		
		Dim Rcount As Integer
		Dim r, c As Object
		Dim i, j As Integer
		
		Try
			
			'効率化のため行う
			With dgWel
				.SuspendLayout()
				
				'現在アクティブになっているセルがあればその位置を退避
				r = .CurrentCell.RowNumber
				c = .CurrentCell.ColumnNumber
				
				'データソースに設定しているデータビューが保持する行数を取得
				Rcount = .BindingContext(.DataSource, .DataMember).Count
				
				'複数選択行をチェック
				For i = 0 To Rcount - 1
					If .IsSelected(i) = True Then
						For j = i + 1 To Rcount - 1
							' Any second selected row after the first proves multi-selection; the
							' current cell is reassigned and layout resumed before returning True.
							If .IsSelected(j) = True Then
								'Isselected で複数選択されているかどうかを判定
								'複数選択の場合はCurrentCell は読み込み遅延を解除する
								.CurrentCell = New DataGridCell(CInt(r), CInt(c))
								.ResumeLayout()
								b = True
								Return b
							End If
						Next 
					End If
				Next 
				
				'複数選択ではないので選択色リセット
				.CurrentCell = New DataGridCell(CInt(r), CInt(c))
				.ResumeLayout()
				
			End With
			
		Catch myError As Exception
			
			MessageBox.Show("(IsMultiSelectedTray)エラー番号：" & Err.Number & VB.vbCrLf & Err.Description, "エラー")
			
		End Try
		
		' False unless a second selected row was found.
		Return b
		
	End Function
	
End Class
