' Drives the history tree tvHistory, whose paths have three levels: a date node, set-name nodes
' under it, and item nodes whose text holds pipe-separated fields. GetNodeLevel and GetNodeItem
' read the level and the parts of a backslash path. The handlers use them to rename a set after a
' duplicate check by ActRecursive, to delete history entries through Del_TestLogIndex, or to copy
' items into the table behind dgWel. Deletion removes index entries before tree nodes, then prunes
' empty parents with TreeViewReset or rebuilds the tree with SetHistoryTree. The shared fields
' pv_TvnSelectedNode, pv_TvnBeforeEditNode and pv_sTvFullPath are read but never set here, so they
' must already describe the chosen node before these handlers run.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.OleDb
Imports System.Runtime.InteropServices.Marshal
Imports System.IO.Directory
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Commits the rename of a set node. The date is the text before the first backslash of
    ''' pv_TvnBeforeEditNode's path, and the new name is checked against the children of every date
    ''' node. Only when no clash exists is the edit committed and Set_SetName called with the new
    ''' name inside hisIndex and the old name as a separate argument.
    ''' </summary>
    Private Sub tvHistory_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvHistory.AfterLabelEdit
        Dim tvn As TreeNode
        Dim sBeforeName As String
        Dim sAfterName As String
        Dim sEditedPath As String
        Dim hisIndex As HISTORYINDEX
        Dim sName As String = ""

        '2007/01
        Dim sNode As String
        Dim sDate As String
        Dim sSetName As String
        '2007/01
        hisIndex = Nothing

        Try
            sNode = pv_TvnBeforeEditNode.FullPath
            ' IndexOf is 0-based and Mid is 1-based, so the count IndexOf returns is exactly the
            ' length of the date part: "2007/01/15\SetA" gives 10 and "2007/01/15".
            sDate = VB.Mid(sNode, 1, sNode.IndexOf("\"))
            sBeforeName = e.Node.Text
            sAfterName = e.Label
            ' VB.Trim returns "" for Nothing, so an edit that ends with e.Label Nothing takes this
            ' path as well as an all-blank label.
            If VB.Trim(sAfterName) = "" Then
                Try
                    pv_TvnSelectedNode.EndEdit(True)
                Catch

                End Try
                ' Label editing is turned off again after a rejected edit.
                tvHistory.LabelEdit = False
                Exit Sub
            End If

            '取得した文字列の最後に文字列"\AfterName"を Nodeパスの最後に追加する。
            sEditedPath = sDate & "\" & sAfterName
            ' e.Node.Text still holds the old name at this point, so keeping the same name also
            ' matches an existing child and is reported as a duplicate. For example, renaming SetA
            ' to SetB under 2007/01/15 builds "2007/01/15\SetB" and fails if that date already has
            ' a SetB child.
            For Each tvn In tvHistory.Nodes
                '同名の名前がある場合はエラー
                If Not (ActRecursive(tvn, sEditedPath)) Then
                    MsgBox("同日、同名の名前がすでに登録されています。", MsgBoxStyle.Exclamation, "エラー")
                    Try
                        ' CancelEdit keeps the old label on the node.
                        e.CancelEdit = True
                        pv_TvnSelectedNode.EndEdit(True)
                    Catch

                    End Try
                    tvHistory.LabelEdit = False
                    Exit Sub
                End If
            Next
            ' A date text that CDate cannot parse raises here, before the edit is committed, and
            ' goes to the outer Catch.
            hisIndex.dateDate = CDate(sDate)
            '2007/01
            sSetName = VB.Mid(sNode, sNode.IndexOf("\") + 2, Len(sNode))
            hisIndex.sSetName = sAfterName

            Try
                ' EndEdit(False) keeps the new label on the node before the stored set name is
                ' updated.
                pv_TvnSelectedNode.EndEdit(False)
            Catch

            End Try

            ' sName is still "" when it is passed.
            Set_SetName(hisIndex, sSetName, sName)

        Catch
            MessageBox.Show("frmMain:tvHistory_AfterLabelEdit：" & VB.Err.Number & ControlChars.CrLf & VB.Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    '----------------------------------------------------------------------------
    ' 関数名   ：Bool ActRecursive(ByVal tn As TreeNode, ByVal sEditedPath As String)
    ' 機能     ：同名のノードパスがあるかどうかを確認する。
    ' 返り値   ：
    ' 機能説明 ：Label編集完了時のサブルーチン
    ' 備考     ：
    '----------------------------------------------------------------------------
    Private Function ActRecursive(ByVal nodeTemp As TreeNode, ByVal sEditedPath As String) As Boolean
        Dim nodeDeeep As TreeNode
        ' Looks only at nodeTemp's direct children, not deeper. It returns False on the first
        ' child whose "parent\child" text equals sEditedPath; True means there is no clash.
        For Each nodeDeeep In nodeTemp.Nodes
            If nodeTemp.Text & "\" & nodeDeeep.Text = sEditedPath Then
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Runs SetHistoryTree once and then disables the timer, so each start of Timer1 yields a
    ''' single rebuild.
    ''' </summary>
    Private Sub Timer1_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        SetHistoryTree()
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Deletes the selected history node and all items below it, after an OK/Cancel prompt. Each
    ''' item is removed from the index through Del_TestLogIndex with the date, the first seven
    ''' characters of the item text and the set name. Any non-empty result stops the whole deletion
    ''' with a message.
    ''' </summary>
    Private Sub conMenuTrVw_DeleteNode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles conMenuTrVw_DeleteNode.Click
        Dim tv1child As TreeNode
        Dim tv2child As TreeNode
        Dim iNodeBuf As Integer
        Dim iNodeCount As Integer
        Dim tvnc() As TreeNode
        Dim sDelNode As String
        Dim sDaimonNo As String
        Dim sDate As String
        Dim sResult As String
        Dim sErrMsg As String = ""
        Dim iNodeLevel As Integer
        Dim sSetName As String


        Try
            If (MsgBoxResult.Cancel = MsgBox("指定した履歴を削除してよろしいですか？", MsgBoxStyle.OKCancel + MsgBoxStyle.Question, "確認")) Then Exit Sub
            sDelNode = pv_TvnSelectedNode.FullPath
            ' GetNodeLevel measures pv_sTvFullPath, so that path and pv_TvnSelectedNode must refer
            ' to the same node.
            iNodeLevel = GetNodeLevel(sDelNode)
            ' sDate is the date part: the text before the first backslash, or the whole path for a
            ' date node.
            If iNodeLevel > 0 Then sDate = VB.Mid(sDelNode, 1, sDelNode.IndexOf("\")) Else sDate = sDelNode
            ' Level 0 deletes every item of every set under the selected date.
            If iNodeLevel = 0 Then     '年まで削除の場合
                For Each tv1child In pv_TvnSelectedNode.Nodes
                    iNodeBuf = -1
                    For Each tv2child In tv1child.Nodes  '月まで削除
                        iNodeBuf += 1
                        sDelNode = tv2child.FullPath

                        ' Substring(0, 7) raises on item text shorter than seven characters, which
                        ' goes to the Catch.
                        sDaimonNo = GetNodeItem(sDelNode, 2).Substring(0, 7)
                        sSetName = GetNodeItem(sDelNode, 1)
                        sResult = Del_TestLogIndex(sDate, sDaimonNo, sSetName, sErrMsg)
                        '----------------
                        '履歴インデックスエリアに問題が保存されているかどうかのチェックは必要なし。
                        '削除メインルーチン内でチェックしていることにより、それに対応して自動的に削除行われる。
                        If sResult <> "" Then
                            MsgBox("履歴の削除に失敗しました。", MsgBoxStyle.Exclamation, "エラー")
                            ' When this exit is taken, items already removed from the index stay
                            ' removed. No tree node of the current set has been removed yet,
                            ' because removal happens only after its loop.
                            Exit Sub
                        End If
                        ' Nodes are collected and removed after the For Each ends, because
                        ' removing them while enumerating Nodes would change the collection being
                        ' walked. tvnc is reused for each set with iNodeBuf reset to -1, so a set
                        ' with no items leaves the removal loop 0 To -1 empty.
                        ReDim Preserve tvnc(iNodeBuf)
                        tvnc(iNodeBuf) = tv2child
                    Next
                    Dim jj As Integer
                    For jj = 0 To iNodeBuf
                        tvnc(jj).Remove()
                    Next
                Next
            ElseIf iNodeLevel = 1 Then
                ' Level 1 deletes every item of the selected set.
                iNodeBuf = -1
                For Each tv2child In pv_TvnSelectedNode.Nodes  '月まで削除
                    iNodeBuf += 1
                    sDelNode = tv2child.FullPath

                    sDaimonNo = GetNodeItem(sDelNode, 2).Substring(0, 7)
                    sSetName = GetNodeItem(sDelNode, 1)
                    sResult = Del_TestLogIndex(sDate, sDaimonNo, sSetName, sErrMsg)
                    If sResult <> "" Then
                        MsgBox("履歴の削除に失敗しました。", MsgBoxStyle.Exclamation, "エラー")
                        Exit Sub
                    End If

                    ReDim Preserve tvnc(iNodeBuf)
                    tvnc(iNodeBuf) = tv2child
                Next
                Dim ii As Integer
                For ii = 0 To iNodeBuf
                    tvnc(ii).Remove()
                Next
            ElseIf iNodeLevel = 2 Then
                ' Level 2 deletes just the selected item.
                sDaimonNo = GetNodeItem(sDelNode, 2).Substring(0, 7)
                sSetName = GetNodeItem(sDelNode, 1)
                sResult = Del_TestLogIndex(sDate, sDaimonNo, sSetName, sErrMsg)
                If sResult <> "" Then
                    MsgBox("履歴の削除に失敗しました。", MsgBoxStyle.Exclamation, "エラー")
                    Exit Sub
                End If
                pv_TvnSelectedNode.Remove()
            End If
            ' After a date delete the set nodes are still in the tree, so the whole tree is
            ' rebuilt. Otherwise TreeViewReset prunes the sets and dates left without children.
            If iNodeLevel <> 0 Then
                Call TreeViewReset()    '項目があれば親ノードは削除しない。
            Else
                SetHistoryTree()
            End If
            tvHistory.Refresh()
        Catch
            MessageBox.Show("frmMain:conMenuTrVw_DeleteNode_Click：" & VB.Err.Number & ControlChars.CrLf & VB.Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub conMenuTrVw_Kakunou_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles conMenuTrVw_Kakunou.Click
        Call SetTestTrayFromHistory()
    End Sub

    Private Sub conMenuTrVw_NameChg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles conMenuTrVw_NameChg.Click
        Dim iNodeLevel As Integer

        Try
            iNodeLevel = GetNodeLevel(pv_sTvFullPath)
            ' Only set-name nodes can be renamed; the edited text is handled in
            ' tvHistory_AfterLabelEdit.
            If iNodeLevel = 1 Then
                pv_TvnSelectedNode.BeginEdit()
            End If
        Catch
            MessageBox.Show("frmMain:conMenuTrVw_NameChg_Click：" & VB.Err.Number & ControlChars.CrLf & VB.Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub tvHistory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvHistory.DoubleClick
        ' Passing True means a double-click on a date or set node adds nothing; only an item node
        ' is added.
        Call SetTestTrayFromHistory(True)
    End Sub

    Private Sub tvHistory_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvHistory.MouseMove
        Try
            ' Any left-button move with a selected node starts a copy drag, recording "History" as
            ' the source and "0" as the row. DoDragDrop does not return until the drag ends.
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If IsNothing(pv_TvnSelectedNode) Then Exit Sub
                pv_sWhichDragFrom = "History"
                pv_sMouseDownRow = "0"
                Me.dgResult.DoDragDrop(pv_sMouseDownRow, DragDropEffects.Copy)
            End If
        Catch
            MessageBox.Show("frmMain:tvHistory_MouseMove：" & VB.Err.Number & ControlChars.CrLf & VB.Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    '----------------------------------------------------------------------------
    ' 関数名   ：Sub SetTestTrayFromHistory()
    ' 機能     ：テストトレイに問題を設定する
    ' 返り値   ：
    ' 機能説明 ：
    ' 備考     ：
    '----------------------------------------------------------------------------
    Private Sub SetTestTrayFromHistory(Optional ByVal bOnlyItem As Boolean = False)
        Dim sResult As String
        Dim iindex As Integer
        Dim aStrings() As String = Nothing
        Dim iNodeLevel As Integer
        Dim sFullpath As String
        Dim dsDataSetTray As System.Data.DataSet
        Dim dtDataTable As System.Data.DataTable
        Dim crsrBuf As Cursor
        Dim sNode As String
        Dim dDate As Date
        Dim sSetName As String
        Dim hisIndex As HISTORYINDEX
        Dim dtRows As System.Data.DataRowCollection
        Dim bAlreadyShown As Boolean
        Dim arrValues() As System.Object

        ' The tray is the table named by dgWel.DataMember in the DataSet bound to dgWel, so rows
        ' added here appear in that grid.
        dsDataSetTray = Me.dgWel.DataSource
        dtDataTable = dsDataSetTray.Tables(dgWel.DataMember)
        bAlreadyShown = False

        crsrBuf = System.Windows.Forms.Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        ' DoEvents lets the wait cursor show before the slow loop starts.
        Application.DoEvents()
        Try
            sFullpath = pv_sTvFullPath
            iNodeLevel = GetNodeLevel(sFullpath)

            Select Case iNodeLevel
                Case 0, 1           '年度、月日
                    ' Exit Select skips to the cursor restore with nothing added.
                    If bOnlyItem Then Exit Select

                    ' aStrings receives the full paths of all items under the node: the children
                    ' for a set, the grandchildren for a date.
                    Call GetAllNodes(pv_TvnSelectedNode, iNodeLevel, aStrings)

                    'aStringsの内容(Nodeのフルパス)からHISTORYINDEX構造体に取得

                    For iindex = LBound(aStrings) To UBound(aStrings)
                        sNode = GetNodeItem(aStrings(iindex), 2)
                        ' Option Strict Off lets the ten-character date text convert implicitly to
                        ' Date. Text that does not parse raises and reaches the Catch.
                        dDate = GetNodeItem(aStrings(iindex), 0)
                        sSetName = GetNodeItem(aStrings(iindex), 1)
                        hisIndex = SetHisFromNode(sNode, dDate, sSetName)
                        '時間かかるので、構造体の書き込み先頭で入試情報テーブル存在チェックと作成をする。
                        sResult = GetHistoryETC_Info(hisIndex)
                        If sResult <> "" Then
                            System.Windows.Forms.Cursor.Current = crsrBuf
                            MsgBox(sResult, MsgBoxStyle.Exclamation, "エラー")
                            Exit Sub
                        End If

                        ' Each item is checked in this order: an uninstalled year skips it,
                        ' CheckDoubleBooking True adds its row, otherwise it counts as already
                        ' present. bAlreadyShown is shared by both notices, so after one notice
                        ' has appeared neither is shown again in this run.
                        If CheckNendoNotInstall(hisIndex.sDaimonNo) Then    '年度の確認
                            '該当年度がインストールされていない場合は問題トレイへの追加は行われない。
                            '2007/02/09
                            If Not (bAlreadyShown) Then
                                MsgBox("セットアップされていない年度の問題が含まれています。" & ControlChars.CrLf & "該当する問題はトレイに入れることはできません。" & _
   ControlChars.CrLf & "セットアップされている年度の問題のみ追加します。", MsgBoxStyle.Exclamation, "メッセージ")
                                bAlreadyShown = True
                            End If

                        ElseIf CheckDoubleBooking(hisIndex.sDaimonNo) Then  '重複してない場合、構造体の文字列をテストトレイに追加
                            '2007/02/09
                            dtRows = dtDataTable.Rows
                            ' The row has 27 slots (0 to 26). Slot 0 is True and slot 1 is "", and
                            ' three slots are placed through pv_ciColumnDaimonID,
                            ' pv_ciColumnFileID and pb_ciKensakuJokenColNum. Those constants must
                            ' stay within 0 to 26 and match the tray table's column order.
                            ReDim arrValues(26)
                            arrValues(0) = True
                            arrValues(1) = ""
                            arrValues(2) = hisIndex.sHenshu
                            arrValues(3) = hisIndex.sKaitou
                            arrValues(4) = hisIndex.sNendoCode
                            arrValues(5) = hisIndex.sKousyuName
                            arrValues(6) = hisIndex.sPrefName
                            arrValues(7) = hisIndex.sDaigakumei
                            arrValues(8) = hisIndex.sGakubuGakka
                            arrValues(9) = hisIndex.sNitteiHoushiki
                            arrValues(pv_ciColumnDaimonID) = hisIndex.iDaimonID
                            arrValues(11) = hisIndex.sBunrui(0)
                            arrValues(12) = hisIndex.sBunrui(1)
                            arrValues(13) = hisIndex.sBunrui(2)
                            arrValues(14) = hisIndex.sBunrui(3)
                            arrValues(15) = hisIndex.sBunrui(4)
                            arrValues(16) = hisIndex.sBunrui(5)
                            arrValues(17) = hisIndex.sBunrui(6)
                            arrValues(18) = hisIndex.sBunrui(7)
                            arrValues(19) = hisIndex.sNannido
                            arrValues(20) = hisIndex.sHoshiki
                            arrValues(21) = hisIndex.sMemo
                            arrValues(22) = hisIndex.sDaimonNo
                            arrValues(23) = hisIndex.sCommonNo
                            arrValues(24) = hisIndex.sNyushiInfo
                            arrValues(pv_ciColumnFileID) = hisIndex.sFileID
                            arrValues(pb_ciKensakuJokenColNum) = hisIndex.sFindItems
                            dtRows.Add(arrValues)

                        ElseIf LBound(aStrings) < UBound(aStrings) Then '全てが重複してない場合
                            '2007/02/09
                            If Not (bAlreadyShown) Then
                                MsgBox("重複している問題があります。" & ControlChars.CrLf & "重複していない問題のみ追加します。", MsgBoxStyle.Exclamation, "メッセージ")
                                bAlreadyShown = True
                            End If
                        Else  '全てが重複している場合
                            MsgBox("すでに追加されています。", MsgBoxStyle.Exclamation, "メッセージ")
                        End If
                    Next
                Case 2           '番号
                    ' Level 2 builds the same row for the one selected item, and the notices here
                    ' are shown without the once-only flag.
                    sNode = GetNodeItem(sFullpath, 2)
                    dDate = GetNodeItem(sFullpath, 0)
                    sSetName = GetNodeItem(sFullpath, 1)
                    hisIndex = SetHisFromNode(sNode, dDate, sSetName)
                    '時間かかるので、構造体の書き込み先頭で入試情報テーブル存在チェックと作成をする。
                    sResult = GetHistoryETC_Info(hisIndex)
                    If sResult <> "" Then
                        System.Windows.Forms.Cursor.Current = crsrBuf
                        MsgBox(sResult, MsgBoxStyle.Exclamation, "エラー")
                        Exit Sub
                    End If

                    If CheckNendoNotInstall(hisIndex.sDaimonNo) Then  '年度の確認
                        '該当年度がインストールされていない場合は問題トレイへの追加は行われない。
                        '2007/02/09
                        MsgBox("セットアップされていない年度の問題が含まれています。" & ControlChars.CrLf & "該当する問題はトレイに入れることはできません。" & _
    ControlChars.CrLf & "セットアップされている年度の問題のみ追加します。", MsgBoxStyle.Exclamation, "メッセージ")

                    ElseIf CheckDoubleBooking(hisIndex.sDaimonNo) Then  '重複してない場合、構造体の文字列をテストトレイに追加
                        '2007/02/09
                        dtRows = dtDataTable.Rows
                        ReDim arrValues(26)
                        arrValues(0) = True
                        arrValues(1) = ""
                        arrValues(2) = hisIndex.sHenshu
                        arrValues(3) = hisIndex.sKaitou
                        arrValues(4) = hisIndex.sNendoCode
                        arrValues(5) = hisIndex.sKousyuName
                        arrValues(6) = hisIndex.sPrefName
                        arrValues(7) = hisIndex.sDaigakumei
                        arrValues(8) = hisIndex.sGakubuGakka
                        arrValues(9) = hisIndex.sNitteiHoushiki
                        arrValues(pv_ciColumnDaimonID) = hisIndex.iDaimonID
                        arrValues(11) = hisIndex.sBunrui(0)
                        arrValues(12) = hisIndex.sBunrui(1)
                        arrValues(13) = hisIndex.sBunrui(2)
                        arrValues(14) = hisIndex.sBunrui(3)
                        arrValues(15) = hisIndex.sBunrui(4)
                        arrValues(16) = hisIndex.sBunrui(5)
                        arrValues(17) = hisIndex.sBunrui(6)
                        arrValues(18) = hisIndex.sBunrui(7)
                        arrValues(19) = hisIndex.sNannido
                        arrValues(20) = hisIndex.sHoshiki
                        arrValues(21) = hisIndex.sMemo
                        arrValues(22) = hisIndex.sDaimonNo
                        arrValues(23) = hisIndex.sCommonNo
                        arrValues(24) = hisIndex.sNyushiInfo
                        arrValues(pv_ciColumnFileID) = hisIndex.sFileID
                        arrValues(pb_ciKensakuJokenColNum) = hisIndex.sFindItems
                        dtRows.Add(arrValues)

                    Else  '全てが重複していた場合、そのメッセージを表示
                        MsgBox("すでに追加されています。", MsgBoxStyle.Exclamation, "メッセージ")
                    End If
            End Select
        Catch
            System.Windows.Forms.Cursor.Current = crsrBuf
            MessageBox.Show("frmMain:SetTestTrayFromHistory：" & VB.Err.Number & ControlChars.CrLf & VB.Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The wait cursor is restored here on normal exit; each early exit restores it before
        ' leaving.
        System.Windows.Forms.Cursor.Current = crsrBuf
    End Sub


    Private Function GetNodeLevel(ByVal sFullPath As String) As Integer
        Dim iLevel As Integer = 0
        Dim iPos As Integer
        Dim sbuf As String
        Try
            ' The level is taken from pv_sTvFullPath, which replaces the passed path. No backslash
            ' gives 0 (date), one gives 1 (set), two or more give 2 (item); for example,
            ' "2007/01/15\SetA\x" gives 2.
            sFullPath = pv_sTvFullPath
            iPos = sFullPath.IndexOf("\")

            If iPos <> -1 Then       'ノードパスに"\"が含まれていない場合、年度
                ' Mid is 1-based, so iPos + 2 starts just after the first backslash.
                sbuf = VB.Mid(sFullPath, iPos + 2, Len(sFullPath))
                iPos = sbuf.IndexOf("\")
                If iPos <> -1 Then  ' "\"が含まれている場合
                    iLevel = 2
                Else
                    iLevel = 1
                End If
            Else
                iLevel = 0
            End If
        Catch
            MessageBox.Show("frmMain:GetNodeLevel：" & VB.Err.Number & ControlChars.CrLf & VB.Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        GetNodeLevel = iLevel
    End Function

    Private Function GetNodeItem(ByVal sPath As String, ByVal iLevel As Integer) As String
        Dim sRes As String = ""
        Dim iLengthIn As Integer
        Dim iLengthOut As Integer

        Try
            ' For a path such as "2007/01/15\SetA\item", level 0 gives "2007/01/15", 1 gives
            ' "SetA" and 2 gives "item". Any other level returns "".
            Select Case iLevel
                Case 0
                    ' Level 0 is the first ten characters of the path. A shorter path raises, and ""
                    ' is returned after the message.
                    sRes = sPath.Substring(0, 10)
                Case 1
                    iLengthIn = sPath.IndexOf("\")
                    iLengthOut = sPath.LastIndexOf("\")
                    ' With one backslash the first and last positions match, and level 1 returns
                    ' everything after it: "2007/01/15\SetA" gives "SetA".
                    If iLengthIn <> iLengthOut Then     'Node名がセットされている場合、Node部分のみ取得
                        sRes = sPath.Substring(iLengthIn + 1, iLengthOut - iLengthIn - 1)
                    Else                                'sPath: 2002\08\12(セット無し)の型なのでそのまま返す。
                        sRes = VB.Right(sPath, Len(sPath) - iLengthIn - 1)
                        Exit Select
                    End If
                Case 2          'sPath : 2009\2日間\name
                    ' With no backslash LastIndexOf is -1, so the whole path is returned.
                    iLengthOut = sPath.LastIndexOf("\")
                    sRes = VB.Right(sPath, Len(sPath) - iLengthOut - 1)
            End Select

        Catch
            MessageBox.Show("frmMain:GetNodeItem：" & VB.Err.Number & ControlChars.CrLf & VB.Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        GetNodeItem = sRes
    End Function

    Private Function SetHisFromNode(ByVal sNode As String, ByVal dDate As Date, ByVal sSetName As String) As HISTORYINDEX
        Dim iStart As Integer
        Dim iEnd As Integer
        Dim i As Integer
        Dim sRes(6) As String
        Dim hisIndex As HISTORYINDEX = Nothing

        Try
            ' Splits sNode on "|" into seven fields: "A|B|C|D|E|F|G" fills sRes(0) with "A"
            ' through sRes(6) with "G". When no further pipe exists, the field runs to the end of
            ' the text. With fewer than seven fields, IndexOf starts past the end and raises. The
            ' fields are copied only after the loop, so the hisIndex returned after the message
            ' has none of them set.
            iStart = -1
            For i = 0 To 6
                iEnd = iStart
                iStart = sNode.IndexOf("|", iEnd + 1)
                If iStart = -1 Then iStart = sNode.Length
                sRes(i) = sNode.Substring(iEnd + 1, iStart - iEnd - 1)
            Next
            hisIndex.sDaimonNo = sRes(0)
            hisIndex.sNendoCode = sRes(1)
            hisIndex.sKousyuName = sRes(2)
            hisIndex.sPrefName = sRes(3)
            hisIndex.sDaigakumei = sRes(4)
            hisIndex.sGakubuGakka = sRes(5)
            hisIndex.sNitteiHoushiki = sRes(6)
            ' dDate arrives already converted from the level-0 text of the path.
            hisIndex.dateDate = dDate
            hisIndex.sSetName = sSetName
        Catch ex As Exception
            MessageBox.Show("(SetHisFromNode)エラー番号：" & VB.Err.Number & ControlChars.CrLf & VB.Err.Description, "エラー")
        End Try
        SetHisFromNode = hisIndex
    End Function

    Private Sub GetAllNodes(ByVal node As TreeNode, ByVal iLebel As Integer, ByRef sFullPath() As String)
        Dim tvn As TreeNode
        Dim tvn2 As TreeNode
        Dim i As Integer

        Try
            ' At level 1 the children's paths are collected, at level 0 the grandchildren's; each
            ' hit grows sFullPath by one with ReDim Preserve. Any other level leaves the array as
            ' passed.
            i = -1
            If iLebel = 1 Then   '月
                For Each tvn2 In node.Nodes
                    i += 1
                    ReDim Preserve sFullPath(i)
                    sFullPath(i) = tvn2.FullPath
                Next
            ElseIf iLebel = 0 Then   '年
                For Each tvn In node.Nodes
                    For Each tvn2 In tvn.Nodes
                        i += 1
                        ReDim Preserve sFullPath(i)
                        sFullPath(i) = tvn2.FullPath
                    Next
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("(GetAllNodes)エラー番号：" & VB.Err.Number & ControlChars.CrLf & VB.Err.Description, "エラー")
        End Try
    End Sub

    Private Sub TreeViewReset()
        Dim tvn As TreeNode
        Dim tvn2 As TreeNode
        Dim tvn3 As TreeNode
        Dim ic As Integer
        Dim il As Integer

        Try
            ' Removes set nodes that have no items and date nodes left with no sets. ic counts the
            ' sets kept under each date, and il counts the items under each set.
            For Each tvn In tvHistory.Nodes  '年度
                ic = 0
                For Each tvn2 In tvn.Nodes    '月日
                    il = 0
                    For Each tvn3 In tvn2.Nodes
                        il += 1
                    Next
                    If il = 0 Then
                        tvn2.Remove()
                    Else
                        ic += 1
                    End If
                Next
                If ic = 0 Then tvn.Remove()
            Next
        Catch
            MessageBox.Show("frmMain:TreeViewReset：" & VB.Err.Number & ControlChars.CrLf & VB.Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
