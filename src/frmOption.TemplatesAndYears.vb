' Manages part of the options dialog. One group of handlers maintains the template list
' lboxSelectFormat, where rdoWord or rdoIchitaro selects the "\word\" or "\ICHITARO\" subfolder of
' strctMySubject.sInitTempDir. Templates are copied into that folder by dropping files on the list
' or through btnAddTemplate, deleted from its context menu, and dragged out of it as file drops.
' Every change rebuilds the list through SetPaperSizeList and then reselects sDefTemplate. The
' other handlers enable or disable update and download option controls, gate the subject tab on
' sUserLevel, and raise pb_bChangeConfigFlag. The mouse handlers share mouseTipsPoint, for
' tooltips, and mouseDownPoint, for drag start, and an empty Point is the "not set" state for
' both.
Imports System.Security
Imports Microsoft.Win32
Imports System.IO
Imports System.ComponentModel

Partial Public Class frmOption
    Inherits System.Windows.Forms.Form


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 更新先ﾌｫﾙﾀﾞを選択する共通ダイアログを表示する
    ''' </summary>
    ''' <param name="sCurrentDir">現在のフォルダ</param>
    ''' -----------------------------------------------------------------------------
    Private Function OpenCommonDialog(ByVal sCurrentDir As String, ByVal iYear As Integer) As String
        '----- 戻り値用 -----
        Dim ret As String = ""
        Try
            With Me.FolderBrowserDialog1
                ' iYear is joined into the prompt text, so 2010 gives "Xam2010データフォルダ…".
                ' sCurrentDir sets the folder the dialog opens on, and ShowNewFolderButton lets
                ' the user create the target folder from inside the dialog.
                .Description = "Xam" & iYear & "データフォルダ（TestDoc_P）を指定してください。"
                .ShowNewFolderButton = True
                .SelectedPath = sCurrentDir

                Dim dlgRet As System.Windows.Forms.DialogResult
                dlgRet = Me.FolderBrowserDialog1.ShowDialog
                ' Only an OK result copies SelectedPath into ret. A cancel or a thrown error
                ' leaves ret as "", so callers must treat an empty result as "no folder chosen".
                If dlgRet = Windows.Forms.DialogResult.OK Then
                    ret = .SelectedPath
                End If
            End With
        Catch ex As Exception
            ' Inside this Catch, Err is filled from the caught exception, so the number and
            ' description shown belong to ex.
            MsgBox("(OpenCommonDialog)エラー：" & Err.Number & vbCrLf & Err.Description)
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' 「Wordファイル」が選択されたら、「印刷条件」リストを変更する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdoWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoWord.Click
        ' SetPaperSizeList rebuilds lboxSelectFormat for the given kind. In this class only "Word"
        ' and "Ichitaro" are passed, and they always pair with the "\word\" and "\ICHITARO\"
        ' folders used by the copy and delete code below.
        Call SetPaperSizeList(Me.lboxSelectFormat, "Word")
    End Sub

    ''' <summary>
    ''' 「一太郎ファイル」が選択されたら、「印刷条件」リストを変更する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdoIchitaro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoIchitaro.Click
        Call SetPaperSizeList(Me.lboxSelectFormat, "Ichitaro")
    End Sub

#Region "Structure配列・データベースコントロールの値を取得・設定する関数"

    ''' <summary>
    ''' Each year checkbox only raises pb_bChangeConfigFlag, and nothing here clears it. Unchecking
    ''' a year and then checking it again still counts as a change.
    ''' </summary>
    Private Sub chk2012_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2012.CheckedChanged
        pb_bChangeConfigFlag = True
    End Sub
    Private Sub chk2011_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2011.CheckedChanged
        pb_bChangeConfigFlag = True
    End Sub
    Private Sub chk2010_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2010.CheckedChanged
        pb_bChangeConfigFlag = True
    End Sub
    Private Sub chk2009_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2009.CheckedChanged
        pb_bChangeConfigFlag = True
    End Sub
    Private Sub chk2008_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2008.CheckedChanged
        pb_bChangeConfigFlag = True
    End Sub
    Private Sub chk2007_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2007.CheckedChanged
        pb_bChangeConfigFlag = True
    End Sub
    Private Sub chk2006_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2006.CheckedChanged
        pb_bChangeConfigFlag = True
    End Sub
    Private Sub chk2005_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2005.CheckedChanged
        pb_bChangeConfigFlag = True
    End Sub
    Private Sub chk2004_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2004.CheckedChanged
        pb_bChangeConfigFlag = True
    End Sub
    Private Sub chk2003_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2003.CheckedChanged
        pb_bChangeConfigFlag = True
    End Sub
    Private Sub chk2002_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2002.CheckedChanged
        pb_bChangeConfigFlag = True
    End Sub
    Private Sub chk2001_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2001.CheckedChanged
        pb_bChangeConfigFlag = True
    End Sub
    Private Sub chk2000_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2000.CheckedChanged
        pb_bChangeConfigFlag = True
    End Sub


#End Region

#Region "印刷・プレビューボタン"

    ''' <summary>
    ''' Each picture acts as a clickable label for its radio button. PerformClick checks that radio,
    ''' which fires the CheckedChanged handler below.
    ''' </summary>
    Private Sub picKougo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picKougo.Click
        Me.rdoKougo.PerformClick()
    End Sub
    Private Sub picBetubetu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBetubetu.Click
        Me.rdoBetubetu.PerformClick()
    End Sub
    Private Sub picMondaiOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMondaiOnly.Click
        Me.rdoMondaiOnly.PerformClick()
    End Sub
    Private Sub picKaitouOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picKaitouOnly.Click
        Me.rdoKaitouOnly.PerformClick()
    End Sub

    ''' <summary>
    ''' The values 1 to 4 passed to ViewOutputLayout pair with rdoKougo, rdoBetubetu, rdoMondaiOnly
    ''' and rdoKaitouOnly, in that order. These handlers do not test Checked, and CheckedChanged
    ''' also fires when a button is unchecked, so a switch calls ViewOutputLayout for both the old
    ''' and the new button.
    ''' </summary>
    Private Sub rdoKougo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoKougo.CheckedChanged
        Call ViewOutputLayout(Me.rchJunjoSample, 1)
    End Sub
    Private Sub rdoBetubetu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoBetubetu.CheckedChanged
        Call ViewOutputLayout(Me.rchJunjoSample, 2)
    End Sub
    Private Sub rdoMondaiOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoMondaiOnly.CheckedChanged
        Call ViewOutputLayout(Me.rchJunjoSample, 3)
    End Sub
    Private Sub rdoKaitouOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoKaitouOnly.CheckedChanged
        Call ViewOutputLayout(Me.rchJunjoSample, 4)
    End Sub


#End Region

#Region "オプション（更新）"

    ''' <summary>
    ''' The day, week and month interval buttons can be used only under automatic update. Like the
    ''' other option handlers, this one runs on uncheck too, because it does not test Checked.
    ''' </summary>
    Private Sub rdoUpdateAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoUpdateAuto.CheckedChanged
        Me.rdoUpdateDay.Enabled = True
        Me.rdoUpdateWeek.Enabled = True
        Me.rdoUpdateMonth.Enabled = True
    End Sub
    Private Sub rdoUpdateManual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoUpdateManual.CheckedChanged
        Me.rdoUpdateDay.Enabled = False
        Me.rdoUpdateWeek.Enabled = False
        Me.rdoUpdateMonth.Enabled = False
    End Sub

    ''' <summary>
    ''' rdoUpdateFileAll and rdoUpdateFileManual both disable the five per-type checkboxes, and only
    ''' rdoUpdateFileParts enables them. The per-type choice can therefore be edited only while
    ''' partial update is selected.
    ''' </summary>
    Private Sub rdoUpdateFileAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoUpdateFileAll.CheckedChanged
        Me.chkUpdateFileWord.Enabled = False
        Me.chkUpdateFileIchitaro.Enabled = False
        Me.chkUpdateFilePDF.Enabled = False
        Me.chkUpdateFileTXT.Enabled = False
        Me.chkUpdateFileTXT0.Enabled = False
    End Sub
    Private Sub rdoUpdateFileParts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoUpdateFileParts.CheckedChanged
        Me.chkUpdateFileWord.Enabled = True
        Me.chkUpdateFileIchitaro.Enabled = True
        Me.chkUpdateFilePDF.Enabled = True
        Me.chkUpdateFileTXT.Enabled = True
        Me.chkUpdateFileTXT0.Enabled = True
    End Sub
    Private Sub rdoUpdateFileManual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoUpdateFileManual.CheckedChanged
        Me.chkUpdateFileWord.Enabled = False
        Me.chkUpdateFileIchitaro.Enabled = False
        Me.chkUpdateFilePDF.Enabled = False
        Me.chkUpdateFileTXT.Enabled = False
        Me.chkUpdateFileTXT0.Enabled = False
    End Sub

#End Region

#Region "サブジェクト更新プロシージャ"


    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The tab is identified by its position (index 4). Reordering the TabControl's pages
        ' changes which page runs this user-level check.
        If Me.TabControl1.SelectedIndex = 4 Then
            ' サブジェクト情報を更新する時に、「ユーザーレベル」を判断する処理を行う
            If strctMySubject.sUserLevel.ToLower = "normal" Then
                ' ToLower makes "Normal" and "NORMAL" match as well. A normal user gets these four
                ' group boxes disabled, and nothing in this handler enables them again.
                Me.GroupBox9.Enabled = False
                Me.GroupBox10.Enabled = False
                Me.GroupBox11.Enabled = False
                Me.gboxProxy.Enabled = False

            Else
                ' Adminの場合、キーが登録してあるかを判断する
                If Not IsUserRegistDone() Then
                    ' A non-normal user whose registration is not complete gets a warning, and
                    ' then WriteRegistInfo is called. The tab stays selected either way.
                    MessageBox.Show("キー登録が必要です。", "メッセージ", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Call WriteRegistInfo("")
                    Return
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' ダウンロード対象「すべて」オプション表示を変更する(ここでは、TTPREF用)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdoTargetAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoTargetAll.CheckedChanged

        ' 「ユーザーレベル」を判断する処理を行う
        If strctMySubject.sUserLevel.ToLower = "normal" Then
            ' For a normal user, this early return leaves GroupBox10 in the state the tab handler
            ' set, so this radio cannot enable it.
            Return
        End If

        Me.GroupBox10.Enabled = True
    End Sub

    ''' <summary>
    ''' ダウンロード対象オプション表示を変更する(ここでは、TTPREF用)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdoTargetNotAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoTargetNotAll.CheckedChanged

        ' 「ユーザーレベル」を判断する処理を行う
        If strctMySubject.sUserLevel.ToLower = "normal" Then
            Return
        End If

        ' For non-normal users, GroupBox10 follows the download target: rdoTargetAll enables it
        ' and rdoTargetNotAll disables it.
        Me.GroupBox10.Enabled = False
    End Sub
#End Region

#Region "印刷条件"


    ''' <summary>
    ''' [lboxSelectFormat]ドラップ完成
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lboxSelectFormat_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lboxSelectFormat.DragDrop

        Dim dragPath As String

        Call Console.WriteLine("lboxSelectFormat.DragDrop")

        ' Only file drops are handled. DragEnter gives None to anything else, so other drag data
        ' never reaches the copy code.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim filePaths As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
            For Each dragPath In filePaths
                ' ファイルが存在しない場合は終了
                If File.Exists(dragPath) = False Then
                    ' A missing file ends the handler at once. Files already copied in earlier
                    ' passes stay copied, but the list is not refreshed.
                    Return
                End If

                ' The lowercased extension picks the target folder. For example, C:\t\A4.DOTX
                ' gives ".dotx", which is copied to sInitTempDir & "\word\A4.DOTX", but only while
                ' rdoWord is checked. A file whose kind does not match the checked radio is
                ' skipped silently.
                Select Case Path.GetExtension(dragPath).ToLower
                    Case ".dot", ".dotx"
                        If rdoWord.Checked Then
                            Try
                                ' AllDialogs shows the Windows copy progress and overwrite prompt.
                                ' With DoNothing, cancelling does not throw. Any error is ignored
                                ' and the loop moves on to the next file. FileIO.FileSystem is called
                                ' directly: Mono's My.Computer.FileSystem.CopyFile with these options
                                ' copies a directory instead and fails.
                                FileIO.FileSystem.CopyFile( _
                                       dragPath, _
                                       strctMySubject.sInitTempDir & "\word\" & Path.GetFileName(dragPath), _
                                       FileIO.UIOption.AllDialogs, _
                                       FileIO.UICancelOption.DoNothing)

                            Catch ex As Exception
                            End Try
                        End If

                    Case ".jtt", ".jttc"
                        If rdoIchitaro.Checked Then
                            Try
                                FileIO.FileSystem.CopyFile( _
                                       dragPath, _
                                       strctMySubject.sInitTempDir & "\ICHITARO\" & Path.GetFileName(dragPath), _
                                       FileIO.UIOption.AllDialogs, _
                                       FileIO.UICancelOption.DoNothing)

                            Catch ex As Exception
                            End Try
                        End If

                    ' Any other extension leaves the whole handler and skips the refresh below.
                    ' DragEnter normally refuses such drops, so this case is rarely reached.
                    Case Else
                        Exit Sub

                End Select

            Next

            ' The list is rebuilt from the folder so that the copied files appear in it.
            If rdoWord.Checked Then
                Call SetPaperSizeList(Me.lboxSelectFormat, "Word")
            Else
                Call SetPaperSizeList(Me.lboxSelectFormat, "Ichitaro")
            End If

            With Me.lboxSelectFormat
                ' 先頭選択
                .SelectedIndex = 0

                ' Selection rule, repeated after every list change: start at the first item, then
                ' move to sDefTemplate if an exact match exists. With items A4.dot and B5.dot and
                ' default B5.dot, index 1 is selected. If the default is absent, index 0 stays
                ' selected.
                If IsNothing(strctMySubject.sDefTemplate) = False Then
                    Dim i As Integer
                    For i = 0 To .Items.Count - 1
                        If strctMySubject.sDefTemplate = .Items.Item(i) Then
                            .SelectedIndex = i

                            Exit For
                        End If
                    Next
                End If
            End With

        End If
    End Sub

    ''' <summary>
    ''' [lboxSelectFormat]ドラップを始める時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lboxSelectFormat_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lboxSelectFormat.DragEnter

        Call Console.WriteLine("lboxSelectFormat.DragEnter")

        ' A drop is offered only when every path exists and matches the checked kind. One bad path
        ' sets None for the whole drop, which stops DragDrop from running. For example, A.dot plus
        ' B.jtt with rdoWord checked is refused because of B.jtt.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim filePaths As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
            For Each dragPath As String In filePaths
                ' ファイルが存在しない場合は終了
                If File.Exists(dragPath) = False Then
                    e.Effect = DragDropEffects.None
                    Return
                End If

                Select Case Path.GetExtension(dragPath).ToLower
                    Case ".dot", ".dotx"
                        ' ファイルタイプが選択したテンプレートのタイプとあってない場合は終了
                        If rdoWord.Checked = False Then
                            e.Effect = DragDropEffects.None
                            Return
                        End If

                    Case ".jtt", ".jttc"
                        ' ファイルタイプが選択したテンプレートのタイプとあってない場合は終了
                        If rdoIchitaro.Checked = False Then
                            e.Effect = DragDropEffects.None
                            Return
                        End If

                    Case Else
                        e.Effect = DragDropEffects.None
                        Return

                End Select

            Next

            ' This line is reached only when the loop found no bad path. For non-file data,
            ' e.Effect is left unchanged.
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    ''' <summary>
    ''' tooltipを設定する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lboxSelectFormat_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles lboxSelectFormat.MouseEnter
        ' Setting mouseTipsPoint to Nothing makes it the empty (0,0) Point, so the next MouseMove
        ' takes the "not yet shown" branch.
        Call Console.WriteLine("lboxSelectFormat.MouseEnter")

        '' 座標が取得できないため、初期化する
        mouseTipsPoint = Nothing

    End Sub

    Private Sub lboxSelectFormat_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles lboxSelectFormat.MouseLeave
        Call Console.WriteLine("lboxSelectFormat.MouseLeave")

        '' 以前のカーソル座標を初期化
        Me.ToolTipPaperFormat.Active() = False
        ' Turning Active off and then on hides any tooltip that is showing, so it does not remain
        ' after the pointer leaves the list.
        Me.ToolTipPaperFormat.Active() = True

        mouseTipsPoint = Nothing
    End Sub

    Private Sub lboxSelectFormat_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lboxSelectFormat.MouseMove
        Dim poMove As Point

        Call Console.WriteLine("lboxSelectFormat.MouseMove")

        poMove = New Point(e.X, e.Y)

        ' Tips
        If (Not mouseTipsPoint.IsEmpty) Then
            Dim lstBoxCtrl As ListBox
            Dim idx As Integer

            lstBoxCtrl = CType(sender, ListBox)
            idx = lstBoxCtrl.IndexFromPoint(poMove)
            If (0 <= idx) Then
                Me.ToolTipPaperFormat.SetToolTip(Me.lboxSelectFormat, lboxSelectFormat.Items(idx))
                Console.WriteLine("SetToolTip [" & lboxSelectFormat.Items(idx) & "]")
            End If

        Else
            ' マウスが動いたがまだ表示されていない場合
            Dim lbox As ListBox = CType(sender, ListBox)
            Dim currentIdx As Integer = lbox.IndexFromPoint(poMove)
            ' mouseTipsPoint is empty here, so olderIdx is the index at (0,0), the top-left item.
            ' On the first move, a tooltip is set only when the pointer is over a different item.
            Dim olderIdx As Integer = lbox.IndexFromPoint(mouseTipsPoint)

            If currentIdx >= 0 And currentIdx <> olderIdx Then

                Me.ToolTipPaperFormat.SetToolTip(Me.lboxSelectFormat, lboxSelectFormat.Items(currentIdx))
                Console.WriteLine("SetToolTip [" & lboxSelectFormat.Items(currentIdx) & "]")
            End If

            'カーソルの位置を記憶
            mouseTipsPoint = poMove
        End If


        ' マウスドラッグ
        If (Not mouseDownPoint.IsEmpty) Then
            ' This is a drag-size box centred on the press. With a 4x4 DragSize and a press at
            ' (10,20), the box is (8,18,4,4), which contains x from 8 to 11 and y from 18 to 21. A
            ' move to (12,20) falls outside it and starts a drag.
            Dim motionRect As Rectangle

            ' ドラグ開始位置から一定以上離れたのかチェック
            motionRect = New Rectangle( _
                     CInt(mouseDownPoint.X - (SystemInformation.DragSize.Width / 2)), _
                     CInt(mouseDownPoint.Y - (SystemInformation.DragSize.Height / 2)), _
                     SystemInformation.DragSize.Width, _
                     SystemInformation.DragSize.Height)

            ' まだドラグ位置情報を取得できない場合
            If (Not motionRect.Contains(e.X, e.Y)) Then
                ' After the pointer leaves the box, the item under it becomes a one-path FileDrop.
                ' DoDragDrop blocks until the drop ends, and afterwards mouseDownPoint is cleared
                ' so the same press cannot start a second drag.
                Dim dragListBox As ListBox = CType(sender, ListBox)
                Dim listboxIdx As Integer
                Dim sItem As String

                ' マウスポインタが指している項目のインデックスを取得する
                listboxIdx = dragListBox.IndexFromPoint(e.X, e.Y)
                ' A press over empty space returns here and keeps mouseDownPoint, so later moves
                ' try again while the button is held.
                If listboxIdx < 0 Then Return

                ' ドラッグ開始オブジェクトを取得し、URLを作成する
                sItem = CStr(dragListBox.Items(listboxIdx))
                ' The extension of the item name picks the same folder that the copy code writes
                ' to, so the dragged path points at the file the list shows.
                Select Case System.IO.Path.GetExtension(sItem).ToLower
                    Case ".dot", ".dotx"
                        sItem = strctMySubject.sInitTempDir & "\word\" & sItem

                    Case ".jtt", ".jttc"
                        sItem = strctMySubject.sInitTempDir & "\ICHITARO\" & sItem

                    Case Else
                        ' An item with any other extension is not dragged, and mouseDownPoint
                        ' stays set.
                        Exit Sub

                End Select

                ' ファイル配列を作る
                Dim FileArray() As String = New String() {sItem}

                ' データオブジェクトに、ファイルのドロップを行うことを
                ' 示すFileDropフォーマットでドラッグするファイル配列を
                ' 格納する
                Dim dataObj As DataObject = _
                   New DataObject(DataFormats.FileDrop, FileArray)

                ' ドラッグアンドドロップを開始
                Dim Result As DragDropEffects = _
                      dragListBox.DoDragDrop(dataObj, DragDropEffects.Copy)

                '' ドラグ開始位置情報をEmptyにする
                mouseDownPoint = Nothing
            End If
        End If

    End Sub

    Private Sub lboxSelectFormat_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lboxSelectFormat.MouseDown
        '' 左ボタンが押された時、ドラグ開始位置を記録する
        If e.Button = MouseButtons.Left Then
            ' Only a left press records a drag start. Any other button clears it, so dragging with
            ' the right button never starts a file drag.
            mouseDownPoint = New Point(e.X, e.Y)
        Else
            mouseDownPoint = Point.Empty
        End If
    End Sub

    Private Sub lboxSelectFormat_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lboxSelectFormat.MouseUp
        ' Clearing the point on release means that moving without a held button cannot start a
        ' drag.
        Call Console.WriteLine("lboxSelectFormat.MouseUp")

        '' ボタンを離された時、ドラグ開始位置情報をEmptyにする
        mouseDownPoint = Nothing
    End Sub

    Private Sub lboxSelectFormat_QueryContinueDrag(ByVal sender As Object, ByVal e As QueryContinueDragEventArgs) Handles lboxSelectFormat.QueryContinueDrag
        Call Console.WriteLine("lboxSelectFormat.QueryContinueDrag")

        '' ドラグ中右ボタンを押すと、ドラグ動作を中止する
        If (e.KeyState And 2) = 2 Then
            ' Bit 2 of KeyState is the right mouse button, so pressing it during a drag cancels
            ' the drop.
            e.Action = DragAction.Cancel
        End If
    End Sub

    ''' <summary>
    ''' ペーパーフォーマットのコンテクストメニュー「削除」選択処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolStripMenuItemDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemDelete.Click

        ' The list item text is taken as a file name inside the folder of the current kind.
        Dim sSelectFile As String = CStr(Me.lboxSelectFormat.SelectedItem)

        ' 選択したファイルを削除する
        If MessageBox.Show( _
                    "本当に「" & sSelectFile & "」を削除しますか？", _
                    "確認", _
                    MessageBoxButtons.OKCancel, _
                    MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then

            ' Button2, Cancel, is the default, so pressing Enter does not delete. The folder is
            ' "\word\" when rdoWord is checked and "\ICHITARO\" otherwise.
            If rdoWord.Checked Then
                ' ファイルを削除する
                Try
                    ' The file goes to the Recycle Bin, so it can be restored. With DoNothing,
                    ' cancelling the shell dialog does not throw. Any other exception is
                    ' swallowed, and the refresh after it is skipped.
                    My.Computer.FileSystem.DeleteFile( _
                                strctMySubject.sInitTempDir & "\word\" & sSelectFile, _
                                Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, _
                                Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, _
                                Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)

                    ' The list is rebuilt and reselected by the same rule as after a copy. If the
                    ' deleted file was selected, selection falls back to the default or the first
                    ' item.
                    Call SetPaperSizeList(Me.lboxSelectFormat, "Word")

                    With Me.lboxSelectFormat
                        ' 先頭選択
                        .SelectedIndex = 0

                        If IsNothing(strctMySubject.sDefTemplate) = False Then
                            Dim i As Integer
                            For i = 0 To .Items.Count - 1
                                If strctMySubject.sDefTemplate = .Items.Item(i) Then
                                    .SelectedIndex = i

                                    Exit For
                                End If
                            Next
                        End If
                    End With

                Catch ex As Exception
                End Try
            Else
                ' ファイルを削除する
                Try
                    My.Computer.FileSystem.DeleteFile( _
                                strctMySubject.sInitTempDir & "\ICHITARO\" & sSelectFile, _
                                Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, _
                                Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, _
                                Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)

                    ' This is the same refresh and reselect as the branch above, for the ICHITARO
                    ' folder.
                    Call SetPaperSizeList(Me.lboxSelectFormat, "Ichitaro")

                    With Me.lboxSelectFormat
                        ' 先頭選択
                        .SelectedIndex = 0

                        If IsNothing(strctMySubject.sDefTemplate) = False Then
                            Dim i As Integer
                            For i = 0 To .Items.Count - 1
                                If strctMySubject.sDefTemplate = .Items.Item(i) Then
                                    .SelectedIndex = i

                                    Exit For
                                End If
                            Next
                        End If
                    End With

                Catch ex As Exception
                End Try
            End If

        End If

    End Sub

    ''' <summary>
    ''' ペーパーフォーマットのコンテクストメニュー表示イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ContextMenuStripPaperFormat_Opening( _
                    ByVal sender As System.Object, _
                    ByVal e As System.ComponentModel.CancelEventArgs) _
                    Handles ContextMenuStripPaperFormat.Opening

        ' Delete stays enabled unless the selected item is the default template or a system
        ' template.
        Dim bEnabled As Boolean = True

        ' Delete is disabled for the default template and for system templates.
        Dim sSelectFile As String = CStr(Me.lboxSelectFormat.SelectedItem)
        ' AndAlso makes sure sDefTemplate is not Nothing before the exact-match compare.
        If IsNothing(strctMySubject.sDefTemplate) = False AndAlso strctMySubject.sDefTemplate = sSelectFile Then
            bEnabled = False
        Else
            Dim i As String
            ' System template names are held without an extension. ".dot" or ".jtt" is added
            ' according to the kind, and the compare ignores case, so "A4" matches "a4.DOT". Only
            ' those two extensions are checked here, not .dotx or .jttc.
            For Each i In pv_csSystemTemplate
                If rdoWord.Checked Then
                    If (i & ".dot").ToLower = sSelectFile.ToLower Then
                        bEnabled = False
                        Exit For
                    End If
                Else
                    If (i & ".jtt").ToLower = sSelectFile.ToLower Then
                        bEnabled = False
                        Exit For
                    End If

                End If
            Next

        End If

        ' The item is looked up by its Name key, so renaming ToolStripMenuItemDelete would break
        ' this lookup.
        Me.ContextMenuStripPaperFormat.Items("ToolStripMenuItemDelete").Enabled = bEnabled

    End Sub

    Private Sub btnAddTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTemplate.Click
        ' Several files can be chosen at once, and the filter follows the kind. AutoUpgradeEnabled
        ' = False keeps the older dialog style, and RestoreDirectory puts the working directory
        ' back after the dialog closes.
        Dim OpenFileDialog1 As New System.Windows.Forms.OpenFileDialog()

        With OpenFileDialog1
            .FileName = ""
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            If rdoWord.Checked Then
                .Filter = "Wordのﾃﾝﾌﾟﾚｰﾄ(*.dot;*.dotx)|*.dot;*.dotx"
            Else
                .Filter = "一太郎のﾃﾝﾌﾟﾚｰﾄ(*.jtt;*.jttc)|*.jtt;*.jttc"
            End If
            .Title = "追加するテンプレートを選択してください"
            .RestoreDirectory = True
            .CheckFileExists = True
            .CheckPathExists = True
            .Multiselect = True
            .AutoUpgradeEnabled = False

            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim sFileTempatePath As String
                ' Each chosen file goes through the same extension checks and copies as a drop,
                ' followed by the same refresh and reselect.
                For Each sFileTempatePath In .FileNames
                    Console.WriteLine(sFileTempatePath)
                    ' ファイルが存在しない場合は終了
                    If File.Exists(sFileTempatePath) = False Then
                        ' CheckFileExists already checked the files when the dialog closed. A file
                        ' removed since then ends the handler here without a refresh.
                        Return
                    End If

                    Select Case Path.GetExtension(sFileTempatePath).ToLower
                        Case ".dot", ".dotx"
                            If rdoWord.Checked Then
                                Try
                                    FileIO.FileSystem.CopyFile( _
                                           sFileTempatePath, _
                                           strctMySubject.sInitTempDir & "\word\" & Path.GetFileName(sFileTempatePath), _
                                           FileIO.UIOption.AllDialogs, _
                                           FileIO.UICancelOption.DoNothing)

                                Catch ex As Exception
                                End Try
                            End If

                        Case ".jtt", ".jttc"
                            If rdoIchitaro.Checked Then
                                Try
                                    FileIO.FileSystem.CopyFile( _
                                           sFileTempatePath, _
                                           strctMySubject.sInitTempDir & "\ICHITARO\" & Path.GetFileName(sFileTempatePath), _
                                           FileIO.UIOption.AllDialogs, _
                                           FileIO.UICancelOption.DoNothing)

                                Catch ex As Exception
                                End Try
                            End If

                        Case Else
                            ' A typed name can get past the filter, and any extension outside it
                            ' ends the handler without a refresh, even if earlier files were
                            ' copied.
                            Exit Sub

                    End Select

                Next

                If rdoWord.Checked Then
                    ' The list is rebuilt for the current kind so that newly added templates
                    ' appear before the reselect below.
                    Call SetPaperSizeList(Me.lboxSelectFormat, "Word")
                Else
                    Call SetPaperSizeList(Me.lboxSelectFormat, "Ichitaro")
                End If
                With Me.lboxSelectFormat
                    ' 先頭選択
                    .SelectedIndex = 0

                    If IsNothing(strctMySubject.sDefTemplate) = False Then
                        Dim i As Integer
                        For i = 0 To .Items.Count - 1
                            If strctMySubject.sDefTemplate = .Items.Item(i) Then
                                .SelectedIndex = i

                                Exit For
                            End If
                        Next
                    End If
                End With

            End If
        End With

    End Sub


#End Region

End Class
