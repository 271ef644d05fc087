' Holds four shared helpers for the module. GetFileNo reads a file number and problem ID from the
' FileIndex and MainIndex tables and can rewrite the file number's last character. GetURL cuts the
' first web address out of a text. ViewOutputLayout draws a small colored preview of a
' problem/answer layout in a RichTextBox. SetYear_Of_Enabled resets the per-year flags in
' pv_strctEnabled and sets one for each year whose data folder passes the checks in
' SetYear_Of_EnabledSub, driven by strctMySubject.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports System.Data.OleDB
Imports System.Management
Partial Module mdlCommon
    '==========================================================================
    '
    '	機能：ファイル№を求める
    '
    '	引数：sDaimonNo(In)   - タイトル№
    '　　　sFileNo(out)         - ファイル№
    '　　　iDaimonID(out)      - 大問番号
    '	戻値：""             - 成功
    '		  エラーメッセージ   - 失敗
    '
    '-------------------------------------------------------------------------
    '	機能：
    '
    '	備考：
    '
    '==========================================================================
    Public Function GetFileNo(ByVal sDaimonNo As String, ByRef sFileNo As String, ByRef iDaimonID As Integer) As String
        Dim objMCon As New OleDbConnection
        Dim ds_ As New DataSet("DS_FILENO")
        Dim dt_ As DataTable
        Dim sc As String

        Try
            ' The adapter opens and closes the connection itself during Fill, so no explicit Open
            ' is needed before the query runs.
            objMCon.ConnectionString = CreateDBConnStr()
            Dim sSql_ As String = "SELECT "
            sSql_ &= "FileIndex.FileNo,MainIndex.DaimonID "
            sSql_ &= "FROM FileIndex,MainIndex "
            sSql_ &= "WHERE MainIndex.DaimonNo=?"
            sSql_ &= "  AND MainIndex.FileID=FileIndex.FileID"
            Dim da_ As New OleDbDataAdapter(sSql_, objMCon)
            ' A Nothing title number is sent as an empty string, so the query simply finds no rows
            ' instead of binding a null parameter.
            da_.SelectCommand.Parameters.AddWithValue("@DaimonNo", If(sDaimonNo, ""))
            da_.Fill(ds_, DT_MAININDEX)
            dt_ = ds_.Tables(DT_MAININDEX)
            Dim iTableRow_ As Integer = dt_.Rows.Count
            If iTableRow_ > 0 Then
                ' Only the first matching row is used; any further matches for the same title
                ' number are ignored.
                Dim dr_ As DataRow = dt_.Rows(0)
                sFileNo = dr_(0)
                iDaimonID = dr_(1)

                ' Only file numbers starting with E, F, G, H, J, K, L, M or N are rewritten; other
                ' prefixes are returned exactly as stored.
                If sFileNo.Substring(0, 1) = "N" Or sFileNo.Substring(0, 1) = "M" Or _
                   sFileNo.Substring(0, 1) = "L" Or sFileNo.Substring(0, 1) = "K" Or _
                   sFileNo.Substring(0, 1) = "J" Or sFileNo.Substring(0, 1) = "H" Or _
                   sFileNo.Substring(0, 1) = "G" Or sFileNo.Substring(0, 1) = "F" Or _
                   sFileNo.Substring(0, 1) = "E" Then

                    Dim sDaimonID As String
                    ' IDs 0 to 9 become one digit; from 10 up they map to letters, e.g. 10 gives
                    ' "A" and 12 gives Chr(65 + 2) = "C".
                    If iDaimonID < 10 Then
                        sDaimonID = iDaimonID
                    Else
                        sDaimonID = Chr(65 + iDaimonID - 10)
                    End If
                    ' Keeps the first six characters and appends the ID character, e.g. "N12345x"
                    ' with ID 11 becomes "N12345B"; a stored number shorter than six characters
                    ' throws and ends in the Catch.
                    sFileNo = sFileNo.Substring(0, 6) & sDaimonID
                End If
                sc = ""
            Else
                ' An empty result signals success to the caller, and any non-empty text is shown
                ' as the reason for failure.
                sc = "該当するデータがありません"
            End If

            objMCon.Close()
            GetFileNo = sc

        Catch ex As Exception
            ' Any failure, including a field that cannot convert to String or Integer, returns the
            ' error text instead of "", and sFileNo or iDaimonID may already have been changed.
            GetFileNo = Err.Description         ' エラーを返す
        End Try
    End Function

    '==========================================================================
    '
    '	機能：URLアドレスを取り出す
    '
    '	引数：sItem(In)   - URLアドレスを含む文字列
    '	戻値：URLアドレス - 成功
    '		  ""            - その他
    '
    '-------------------------------------------------------------------------
    '	機能：
    '
    '	備考：
    '
    '==========================================================================
    Public Function GetURL(ByVal sItem As String) As String
        Dim iCnt_ As Integer
        Dim iPoint_ As Integer
        Dim iLength_ As Integer

        GetURL = ""
        Dim sURL As String = ""
        Try
            iPoint_ = sItem.IndexOf("http://")
            If iPoint_ = -1 Then
                iPoint_ = sItem.IndexOf("https://")
                If iPoint_ = -1 Then
                    Exit Function
                End If
            End If
            iCnt_ = sItem.IndexOf(" ", iPoint_)
            iLength_ = sItem.Length
            If iCnt_ = -1 Then
                sURL = sItem.Substring(iPoint_, iLength_ - iPoint_)
            Else
                sURL = sItem.Substring(iPoint_, iCnt_ - iPoint_)
            End If
        Catch ex As Exception
            ' A Nothing input lands here: the error is shown in a message box and the function
            ' still returns "".
            MessageBox.Show("(GetURL)エラー番号：" & Err.Number & vbCrLf & Err.Description, MSGTTL_ERR)
        End Try

        GetURL = sURL

    End Function

    '===========================================================================
    '
    '   機能：問題・解答レイアウトの表示
    '
    '   引数：rchLayout (IN) : ViewRTBox
    '         iLayout   (IN, Out)   - レイアウトの種別
    '                                  1:                    問題１、問題２、解答１、解答２
    '                                  2: a1:1,a2:0, b1:1,b2:0 問題１、解答１、問題２、解答２
    '                                  3: a1:0,a2:0, b1:1,b2:0 問題１、問題２共用
    '                                  4: a1:0,a2:1, b1:0,b2:1 解答１、解答２共用
    '   戻り値：
    '
    '---------------------------------------------------------------------------
    '   機能：
    '
    '   備考：
    '
    '===========================================================================
    Public Sub ViewOutputLayout(ByRef rchLayout As RichTextBox, ByRef iLayout As Integer)
        Dim rchfnt_TitleA1_2 As System.Drawing.Font
        With rchLayout
            ' A 4-point font is used to shrink the filler rows and the spaces around them, so the
            ' preview stays compact.
            rchfnt_TitleA1_2 = New System.Drawing.Font("ＭＳ Ｐゴシック", 4)
            .SuspendLayout()
            ' The control is disabled while text, colors and fonts are rebuilt and re-enabled at
            ' the end, so the user cannot interact with a half-built preview.
            .Enabled = False
            .Clear()
            .ForeColor = System.Drawing.Color.FromName("WindowText")
            .BackColor = System.Drawing.Color.White

            ' Layouts 1 and 2 show four labelled blocks, and layouts 3 and 4 show two. Any other
            ' value leaves the box cleared and empty, and iLayout is never changed.
            Select Case iLayout
                Case 1
                    .Text = " 【問題１】 " & vbCrLf _
                          & " 〓 〓 〓 〓 〓 〓 〓 〓 〓 " & vbCrLf _
                          & " 【問題２】 " & vbCrLf _
                          & " 〓 〓 〓 〓 〓 〓 〓 〓 〓 " & vbCrLf _
                          & " 【解答１】 " & vbCrLf _
                          & " 〓 〓 〓 〓 〓 〓 〓 〓 〓 " & vbCrLf _
                          & " 【解答２】 " & vbCrLf _
                          & " 〓 〓 〓 〓 〓 〓 〓 〓 〓 "
                    ' Find selects the first match, so the next SelectionColor colors just that
                    ' label. Block 1 is blue and block 2 is red in every layout.
                    .Find("【問題１】")
                    .SelectionColor = System.Drawing.Color.Blue
                    .Find("【問題２】")
                    .SelectionColor = System.Drawing.Color.Red
                    .Find("【解答１】")
                    .SelectionColor = System.Drawing.Color.Blue
                    .Find("【解答２】")
                    .SelectionColor = System.Drawing.Color.Red

                    .Select(0, 1)
                    .SelectionFont = rchfnt_TitleA1_2
                    ' The offsets count each line break as one character, as the control stores
                    ' it. Each title line is 7 characters plus a break, so the 23-character span
                    ' starting at 6 runs from the title's trailing space, through the filler row,
                    ' to the next title's leading space.
                    .Select(6, 23)
                    .SelectionFont = rchfnt_TitleA1_2
                    ' The same 23-character span, shifted by 28 characters (one title line plus
                    ' one filler row, with breaks), covers the next filler row. Offsets 62 and 90
                    ' continue this pattern.
                    .Select(34, 23)
                    .SelectionFont = rchfnt_TitleA1_2
                    .Select(62, 23)
                    .SelectionFont = rchfnt_TitleA1_2
                    ' This span runs past the end of the text, and the control limits the
                    ' selection to the text that exists.
                    .Select(90, 23)
                    .SelectionFont = rchfnt_TitleA1_2
                Case 2
                    .Text = " 【問題１】 " & vbCrLf _
                          & " 〓 〓 〓 〓 〓 〓 〓 〓 〓 " & vbCrLf _
                          & " 【解答１】 " & vbCrLf _
                          & " 〓 〓 〓 〓 〓 〓 〓 〓 〓 " & vbCrLf _
                          & " 【問題２】 " & vbCrLf _
                          & " 〓 〓 〓 〓 〓 〓 〓 〓 〓 " & vbCrLf _
                          & " 【解答２】 " & vbCrLf _
                          & " 〓 〓 〓 〓 〓 〓 〓 〓 〓 "
                    .Find("【問題１】")
                    .SelectionColor = System.Drawing.Color.Blue
                    .Find("【解答１】")
                    .SelectionColor = System.Drawing.Color.Blue
                    .Find("【問題２】")
                    .SelectionColor = System.Drawing.Color.Red
                    .Find("【解答２】")
                    .SelectionColor = System.Drawing.Color.Red

                    .Select(0, 1)
                    .SelectionFont = rchfnt_TitleA1_2
                    .Select(6, 23)
                    .SelectionFont = rchfnt_TitleA1_2
                    .Select(34, 23)
                    .SelectionFont = rchfnt_TitleA1_2
                    .Select(62, 23)
                    .SelectionFont = rchfnt_TitleA1_2
                    .Select(90, 23)
                    .SelectionFont = rchfnt_TitleA1_2
                Case 3
                    .Text = " 【問題１】 " & vbCrLf _
                          & " 〓 〓 〓 〓 〓 〓 〓 〓 〓 " & vbCrLf _
                          & " 【問題２】 " & vbCrLf _
                          & " 〓 〓 〓 〓 〓 〓 〓 〓 〓 "
                    .Find("【問題１】")
                    .SelectionColor = System.Drawing.Color.Blue
                    .Find("【問題２】")
                    .SelectionColor = System.Drawing.Color.Red

                    .Select(0, 1)
                    .SelectionFont = rchfnt_TitleA1_2
                    .Select(6, 23)
                    .SelectionFont = rchfnt_TitleA1_2
                    .Select(34, 23)
                    .SelectionFont = rchfnt_TitleA1_2
                Case 4
                    .Text = " 【解答１】 " & vbCrLf _
                          & " 〓 〓 〓 〓 〓 〓 〓 〓 〓 " & vbCrLf _
                          & " 【解答２】 " & vbCrLf _
                          & " 〓 〓 〓 〓 〓 〓 〓 〓 〓 "
                    .Find("【解答１】")
                    .SelectionColor = System.Drawing.Color.Blue
                    .Find("【解答２】")
                    .SelectionColor = System.Drawing.Color.Red

                    .Select(0, 1)
                    .SelectionFont = rchfnt_TitleA1_2
                    .Select(6, 23)
                    .SelectionFont = rchfnt_TitleA1_2
                    .Select(34, 23)
                    .SelectionFont = rchfnt_TitleA1_2
            End Select

            ' Collapsing the selection to the start leaves no highlighted range and puts the caret
            ' at the top of the preview.
            .Select(0, 0)
            .Enabled = True
            .ResumeLayout()
        End With

    End Sub
    '===========================================================================
    '
    '   機能：対象科目の配信年度
    '
    '   引数：
    '   戻り値：Boolean
    '
    '---------------------------------------------------------------------------
    '   機能：
    '
    '   備考：
    '
    '===========================================================================
    Public Function SetYear_Of_Enabled() As Boolean
        ' Returns True when at least one year gets its flag set, and False when none does.
        SetYear_Of_Enabled = False
        pv_strctEnabled.b2012 = False
        pv_strctEnabled.b2011 = False
        pv_strctEnabled.b2010 = False
        pv_strctEnabled.b2009 = False
        pv_strctEnabled.b2008 = False
        pv_strctEnabled.b2007 = False
        pv_strctEnabled.b2006 = False
        pv_strctEnabled.b2005 = False
        pv_strctEnabled.b2004 = False
        pv_strctEnabled.b2003 = False
        pv_strctEnabled.b2002 = False
        pv_strctEnabled.b2001 = False
        ' Flags from 2000 to 2003 are cleared here but never set by this function.
        pv_strctEnabled.b2000 = False
        ' 2012 is always checked. 2011 down to 2004 are checked only when the matching character
        ' of sUpdateYear is "1".
        If SetYear_Of_EnabledSub(2012) Then
            pv_strctEnabled.b2012 = True
            SetYear_Of_Enabled = True
        End If
        ' The character position equals the year minus 2004, so index 7 is 2011 and index 0 is
        ' 2004. sUpdateYear must have at least 8 characters, or Substring throws here with no
        ' handler.
        If "1" = strctMySubject.sUpdateYear.Substring(7, 1) Then
            If SetYear_Of_EnabledSub(2011) Then
                pv_strctEnabled.b2011 = True
                SetYear_Of_Enabled = True
            End If
        End If
        If "1" = strctMySubject.sUpdateYear.Substring(6, 1) Then
            If SetYear_Of_EnabledSub(2010) Then
                pv_strctEnabled.b2010 = True
                SetYear_Of_Enabled = True
            End If
        End If
        If "1" = strctMySubject.sUpdateYear.Substring(5, 1) Then
            If SetYear_Of_EnabledSub(2009) Then
                pv_strctEnabled.b2009 = True
                SetYear_Of_Enabled = True
            End If
        End If
        If "1" = strctMySubject.sUpdateYear.Substring(4, 1) Then
            If SetYear_Of_EnabledSub(2008) Then
                pv_strctEnabled.b2008 = True
                SetYear_Of_Enabled = True
            End If
        End If
        If "1" = strctMySubject.sUpdateYear.Substring(3, 1) Then
            If SetYear_Of_EnabledSub(2007) Then
                pv_strctEnabled.b2007 = True
                SetYear_Of_Enabled = True
            End If
        End If
        If "1" = strctMySubject.sUpdateYear.Substring(2, 1) Then
            If SetYear_Of_EnabledSub(2006) Then
                pv_strctEnabled.b2006 = True
                SetYear_Of_Enabled = True
            End If
        End If
        If "1" = strctMySubject.sUpdateYear.Substring(1, 1) Then
            If SetYear_Of_EnabledSub(2005) Then
                pv_strctEnabled.b2005 = True
                SetYear_Of_Enabled = True
            End If
        End If
        If "1" = strctMySubject.sUpdateYear.Substring(0, 1) Then
            If SetYear_Of_EnabledSub(2004) Then
                pv_strctEnabled.b2004 = True
                SetYear_Of_Enabled = True
            End If
        End If
    End Function
    Private Function SetYear_Of_EnabledSub(ByVal iYear As Integer) As Boolean
        SetYear_Of_EnabledSub = False
        ' The year minus 2000 indexes sDataDir, e.g. 2012 reads element 12.
        Dim iWork As Integer = iYear - 2000
        If Not (Trim(strctMySubject.sDataDir(iWork)) = "") Then
            Try
                ' The first three characters of the two paths are compared ignoring case, e.g.
                ' "C:\data" and "c:\src" match. A year whose folder starts like the source folder
                ' is left disabled.
                If strctMySubject.sDataDir(iWork).ToLower.Substring(0, 3) <> strctMySubject.sSourceDir.ToLower.Substring(0, 3) Then
                    If IsExistDataDir(iYear, strctMySubject.sDataDir(iWork)) Then
                        ' The result is the data-file check, made only after the folder check
                        ' passes. In any other case the result stays False.
                        SetYear_Of_EnabledSub = IsExistDataFile(iYear, strctMySubject.sDataDir(iWork))
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Function

End Module
