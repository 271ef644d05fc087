Imports System.Data.OleDb
Imports System.IO
Imports System.Windows.Forms

Partial Module mdlCommon

    '科目情報

    Public Function IsExistDataDir(ByRef lYear As Long, ByRef sDir As String) As Boolean
        ' Returns True when at least one subfolder matching the year's letter pattern exists under
        ' any of the five type folders of sDir. Years outside 2000–2012 and an empty sDir return
        ' False before any disk access.
        IsExistDataDir = False
        Dim sWork As String
        Select Case lYear
            Case 2012
                sWork = "N???"
            Case 2011
                sWork = "M???"
            Case 2010
                sWork = "L???"
            Case 2009
                sWork = "K???"
            Case 2008
                sWork = "J???"
            Case 2007
                sWork = "H???"
            Case 2006
                sWork = "G???"
            Case 2005
                sWork = "F???"
            Case 2004
                sWork = "E???"
            Case 2003
                sWork = "D???"
            Case 2002
                sWork = "C???"
            Case 2001
                sWork = "B???"
            Case 2000
                sWork = "A???"
            Case Else
                Exit Function
        End Select
        If sDir = "" Then Exit Function
        ' The result of GetSeparator is appended here so the type folder names below can be
        ' concatenated directly onto sDir.
        Dim sYeadDir As String = sDir + GetSeparator(sDir)
        Dim cntTxtDir, cntPdfDir, cntWordDir, cntIchitaroDir, cntVoiceDir As Integer
        Dim sRtnTXT(), sRtnPDF(), sRtnWORD(), sRtnICHITARO(), sRtnVoice() As String
        Try
            ' Each search stores the match count plus 1 on success, and 1 when it throws (ReDim
            ' x(0) yields a one-element array). A count above 1 therefore means at least one
            ' match, and a missing or unreadable folder counts the same as an empty one. Example:
            ' two J??? folders under TXT for 2008 give cntTxtDir = 3.
            sRtnTXT = System.IO.Directory.GetDirectories(sYeadDir & "TXT", sWork)
            cntTxtDir = sRtnTXT.Length + 1
        Catch ex As Exception
            ReDim sRtnTXT(0)
            cntTxtDir = sRtnTXT.Length
        End Try

        Try
            sRtnPDF = System.IO.Directory.GetDirectories(sYeadDir & "PDF", sWork)
            cntPdfDir = sRtnPDF.Length + 1
        Catch ex As Exception
            ReDim sRtnPDF(0)
            cntPdfDir = sRtnPDF.Length
        End Try

        Try
            sRtnWORD = System.IO.Directory.GetDirectories(sYeadDir & "WORD", sWork)
            cntWordDir = sRtnWORD.Length + 1
        Catch ex As Exception
            ReDim sRtnWORD(0)
            cntWordDir = sRtnWORD.Length
        End Try

        Try
            sRtnICHITARO = System.IO.Directory.GetDirectories(sYeadDir & "ICHITARO", sWork)
            cntIchitaroDir = sRtnICHITARO.Length + 1
        Catch ex As Exception
            ReDim sRtnICHITARO(0)
            cntIchitaroDir = sRtnICHITARO.Length
        End Try

        Try
            sRtnVoice = System.IO.Directory.GetDirectories(sYeadDir & "voice", sWork)
            cntVoiceDir = sRtnVoice.Length + 1
        Catch ex As Exception
            ReDim sRtnVoice(0)
            cntVoiceDir = sRtnVoice.Length
        End Try

        ' Comparisons bind before '=', so 1 < cntTxtDir = True is just (1 < cntTxtDir) = True. The
        ' result is True if any of the five counts exceeds 1.
        If 1 < cntTxtDir = True Or 1 < cntPdfDir = True Or 1 < cntWordDir Or 1 < cntIchitaroDir Or 1 < cntVoiceDir Then
            IsExistDataDir = True
        End If
        sRtnTXT = Nothing : sRtnPDF = Nothing : sRtnWORD = Nothing : sRtnICHITARO = Nothing : sRtnVoice = Nothing
    End Function

    ''' <summary>
    ''' Follows the pattern of IsExistDataDir, but looks for files inside the year's fixed folder,
    ''' letter plus 000 (for example N000 for 2012), under TXT, PDF, WORD and ICHITARO; the voice
    ''' folder is not checked. A file counts only if its name fits ????P*.ext: four leading
    ''' characters, then P, then anything, with the type's extension.
    ''' </summary>
    Public Function IsExistDataFile(ByRef lYear As Long, ByRef sDir As String) As Boolean
        IsExistDataFile = False
        Dim sWork As String
        Select Case lYear
            Case 2012
                sWork = "N000"
            Case 2011
                sWork = "M000"
            Case 2010
                sWork = "L000"
            Case 2009
                sWork = "K000"
            Case 2008
                sWork = "J000"
            Case 2007
                sWork = "H000"
            Case 2006
                sWork = "G000"
            Case 2005
                sWork = "F000"
            Case 2004
                sWork = "E000"
            Case 2003
                sWork = "D000"
            Case 2002
                sWork = "C000"
            Case 2001
                sWork = "B000"
            Case 2000
                sWork = "A000"
            Case Else
                Exit Function
        End Select
        If sDir = "" Then Exit Function
        Dim sYeadDir As String = sDir + GetSeparator(sDir)
        Dim cntTxtDir, cntPdfDir, cntWordDir, cntIchitaroDir As Integer
        Dim sRtnTXT(), sRtnPDF(), sRtnWORD(), sRtnICHITARO() As String
        Try
            ' The subfolder is joined here with an explicit backslash rather than the GetSeparator
            ' result. The count convention is the same as in IsExistDataDir: matches plus 1 on
            ' success, 1 on any exception.
            sRtnTXT = System.IO.Directory.GetFiles(sYeadDir & "TXT\" & sWork, "????P*.txt")
            cntTxtDir = sRtnTXT.Length + 1
        Catch ex As Exception
            ReDim sRtnTXT(0)
            cntTxtDir = sRtnTXT.Length
        End Try

        Try
            sRtnPDF = System.IO.Directory.GetFiles(sYeadDir & "PDF\" & sWork, "????P*.pdf")
            cntPdfDir = sRtnPDF.Length + 1
        Catch ex As Exception
            ReDim sRtnPDF(0)
            cntPdfDir = sRtnPDF.Length
        End Try

        Try
            sRtnWORD = System.IO.Directory.GetFiles(sYeadDir & "WORD\" & sWork, "????P*.doc")
            cntWordDir = sRtnWORD.Length + 1
        Catch ex As Exception
            ReDim sRtnWORD(0)
            cntWordDir = sRtnWORD.Length
        End Try

        Try
            sRtnICHITARO = System.IO.Directory.GetFiles(sYeadDir & "ICHITARO\" & sWork, "????P*.jtd")
            cntIchitaroDir = sRtnICHITARO.Length + 1
        Catch ex As Exception
            ReDim sRtnICHITARO(0)
            cntIchitaroDir = sRtnICHITARO.Length
        End Try


        ' True when any of the four type folders holds at least one matching file.
        If 1 < cntTxtDir = True Or 1 < cntPdfDir = True Or 1 < cntWordDir Or 1 < cntIchitaroDir Then
            IsExistDataFile = True
        End If
        sRtnTXT = Nothing : sRtnPDF = Nothing : sRtnWORD = Nothing : sRtnICHITARO = Nothing
    End Function

    ''' <summary>
    ''' Takes the year letter from a fixed distance from the end of the name and maps it back
    ''' through the same table, returning 0 for any character outside A–H and J–N.
    ''' </summary>
    Public Function GetYearByFileName(ByVal sFileName As String) As Integer
        Dim sWork As String
        ' For names longer than 7 characters the letter is counted from the right: 12th from the
        ' end when the name ends in 'a.' plus three characters, otherwise 11th. Example: a
        ' 20-character name without that ending reads index 9. Right returns the whole string when
        ' asked for more characters than it has, so names of 8 to 10 characters (or 11 in the 'a.'
        ' case) fall back to the first character.
        If sFileName.Length > 7 Then
            If "a." = Right(sFileName, 5).Substring(0, 2) Then
                sWork = Right(sFileName, 12).Substring(0, 1)
            Else
                sWork = Right(sFileName, 11).Substring(0, 1)
            End If
        Else
            ' Names of 7 characters or fewer are read from their first character; an empty string
            ' makes Substring throw.
            sWork = sFileName.Substring(0, 1)
        End If
        Select Case sWork
            Case "N" : Return 2012
            Case "M" : Return 2011
            Case "L" : Return 2010
            Case "K" : Return 2009
            Case "J" : Return 2008
            Case "H" : Return 2007
            Case "G" : Return 2006
            Case "F" : Return 2005
            Case "E" : Return 2004
            Case "D" : Return 2003
            Case "C" : Return 2002
            Case "B" : Return 2001
            Case "A" : Return 2000
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Refills the list box with template file names, not paths. When sWpApp is 'ichitaro' in any
    ''' case, it reads .jtt and .jttc files from sInitTempDir\ICHITARO. Otherwise, including when
    ''' sWpApp is Nothing, it reads .dot and .dotx files from sInitTempDir\word.
    ''' </summary>
    Public Sub SetPaperSizeList(ByRef lboxSelectFormat As ListBox, ByVal sWpApp As String)
        Try
            Dim sInitDir As String = strctMySubject.sInitTempDir
            lboxSelectFormat.Items.Clear()
            Dim sPath As String
            Dim sFileName As String
            If Not IsNothing(sWpApp) Then
                If sWpApp.ToLower = "ichitaro" Then
                    sPath = sInitDir & "\ICHITARO\*.*"
                Else
                    sPath = sInitDir & "\word\*.*"
                End If
            Else
                sPath = sInitDir & "\word\*.*"
            End If
            ' Dir(sPath) starts a search, and each later Dir() with no argument returns the next
            ' name from that same search, ending with an empty string. The loop therefore depends
            ' on no other Dir search starting between these calls. The *.* pattern returns every
            ' file; the extension test inside the loop does the filtering.
            sFileName = Dir(sPath, FileAttribute.Normal)
            Do Until sFileName = ""
                If Not IsNothing(sWpApp) Then
                    If sWpApp.ToLower = "ichitaro" Then
                        If System.IO.Path.GetExtension(sFileName).ToLower = ".jtt" Or System.IO.Path.GetExtension(sFileName).ToLower = ".jttc" Then
                            lboxSelectFormat.Items.Add(sFileName)
                        End If
                    Else
                        If System.IO.Path.GetExtension(sFileName).ToLower = ".dot" Or System.IO.Path.GetExtension(sFileName).ToLower = ".dotx" Then
                            lboxSelectFormat.Items.Add(sFileName)
                        End If
                    End If
                Else
                    If System.IO.Path.GetExtension(sFileName).ToLower = ".dot" Or System.IO.Path.GetExtension(sFileName).ToLower = ".dotx" Then
                        lboxSelectFormat.Items.Add(sFileName)
                    End If
                End If
                ' DoEvents lets the form process pending messages while the folder is walked.
                Application.DoEvents()
                sFileName = Dir()
            Loop
            ' With no matching templates the list is empty and setting index 0 throws, which lands
            ' in the Catch and shows the error message instead of selecting anything.
            lboxSelectFormat.SelectedIndex = 0
        Catch ex As Exception
            ' Err is filled from the caught exception, so its number and description reach the
            ' message; nothing is rethrown.
            MessageBox.Show("(SetPaperSizeList)エラー番号：" & Err.Number & vbCrLf & Err.Description, MSGTTL_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the shared strctMySubject settings and proxy globals into the controls carried by
    ''' strctSetOpt, in a fixed order. An exception at any step, such as a flag string shorter than
    ''' the positions read, skips every later step and shows one error message. Some missing
    ''' settings (sTestMakeOption, sUserLevel) are written back into strctMySubject as defaults.
    ''' </summary>
    Public Sub SetOption(ByRef strctSetOpt As SET_OPTION)
        Try
            ' The data folder boxes and the update-year flags are filled only when txtDir2012 is
            ' set. sDataDir is indexed by year minus 2000, so sDataDir(12) is 2012 and sDataDir(0)
            ' is 2000.
            If Not IsNothing(strctSetOpt.txtDir2012) Then
                strctSetOpt.txtDir2012.Text = strctMySubject.sDataDir(12)
                strctSetOpt.txtDir2011.Text = strctMySubject.sDataDir(11)
                strctSetOpt.txtDir2010.Text = strctMySubject.sDataDir(10)
                strctSetOpt.txtDir2009.Text = strctMySubject.sDataDir(9)
                strctSetOpt.txtDir2008.Text = strctMySubject.sDataDir(8)
                strctSetOpt.txtDir2007.Text = strctMySubject.sDataDir(7)
                strctSetOpt.txtDir2006.Text = strctMySubject.sDataDir(6)
                strctSetOpt.txtDir2005.Text = strctMySubject.sDataDir(5)
                strctSetOpt.txtDir2004.Text = strctMySubject.sDataDir(4)
                strctSetOpt.txtDir2003.Text = strctMySubject.sDataDir(3)
                strctSetOpt.txtDir2002.Text = strctMySubject.sDataDir(2)
                strctSetOpt.txtDir2001.Text = strctMySubject.sDataDir(1)
                strctSetOpt.txtDir2000.Text = strctMySubject.sDataDir(0)

                ' sUpdateYear holds one character per year, from 2004 at index 0 to 2011 at index
                ' 7, with '1' meaning checked. It needs at least 8 characters or Substring throws.
                ' Example: '00000011' checks only 2010 and 2011.
                strctSetOpt.chkUpdate2011.Checked = strctMySubject.sUpdateYear.Substring(7, 1) = "1"
                strctSetOpt.chkUpdate2010.Checked = strctMySubject.sUpdateYear.Substring(6, 1) = "1"
                strctSetOpt.chkUpdate2009.Checked = strctMySubject.sUpdateYear.Substring(5, 1) = "1"
                strctSetOpt.chkUpdate2008.Checked = strctMySubject.sUpdateYear.Substring(4, 1) = "1"
                strctSetOpt.chkUpdate2007.Checked = strctMySubject.sUpdateYear.Substring(3, 1) = "1"
                strctSetOpt.chkUpdate2006.Checked = strctMySubject.sUpdateYear.Substring(2, 1) = "1"
                strctSetOpt.chkUpdate2005.Checked = strctMySubject.sUpdateYear.Substring(1, 1) = "1"
                strctSetOpt.chkUpdate2004.Checked = strctMySubject.sUpdateYear.Substring(0, 1) = "1"
            End If

            ' This branch picks a radio button from sInitWpApp. The lines after it still end with
            ' rdoWord checked and both buttons disabled, whatever the branch chose.
            If Not IsNothing(strctMySubject.sInitWpApp) Then
                If strctMySubject.sInitWpApp.ToLower = "ichitaro" Then
                    strctSetOpt.rdoIchitaro.Checked = True
                Else
                    strctSetOpt.rdoWord.Checked = True
                End If
            Else
                strctSetOpt.rdoWord.Checked = True
            End If
            strctSetOpt.rdoWord.Checked = True
            strctSetOpt.rdoIchitaro.Enabled = False
            strctSetOpt.rdoWord.Enabled = False

            '生成方法
            If Not IsNothing(strctMySubject.sTestMakeOption) Then
                ' The mode buttons are set only when rdoAuto exists; 'auto' in any case selects
                ' rdoAuto and every other value rdoManual. When sTestMakeOption is Nothing, 'auto'
                ' is stored back into strctMySubject but no button is set.
                If Not IsNothing(strctSetOpt.rdoAuto) Then
                    If strctMySubject.sTestMakeOption.ToLower = "auto" Then
                        strctSetOpt.rdoAuto.Checked = True
                    Else
                        strctSetOpt.rdoManual.Checked = True
                    End If
                End If
            Else
                strctMySubject.sTestMakeOption = "auto"
            End If

            ' The template list follows the stored sInitWpApp, not the Word button fixed above, so
            ' an 'ichitaro' setting lists .jtt/.jttc templates. Index 0 is the fallback when
            ' sDefTemplate is absent or not found; otherwise the loop selects the first item equal
            ' to it. If the list came back empty, setting index 0 throws here and the rest of
            ' SetOption is skipped.
            SetPaperSizeList(strctSetOpt.lboxSelectFormat, strctMySubject.sInitWpApp)
            strctSetOpt.lboxSelectFormat.SelectedIndex = 0
            If Not IsNothing(strctMySubject.sDefTemplate) Then
                For i As Integer = 0 To strctSetOpt.lboxSelectFormat.Items.Count - 1
                    If strctMySubject.sDefTemplate = strctSetOpt.lboxSelectFormat.Items(i) Then
                        strctSetOpt.lboxSelectFormat.SelectedIndex = i
                        Exit For
                    End If
                Next
            End If

            ' Order code: 0 → rdoKougo, 1 → rdoBetubetu, 2 → rdoMondaiOnly, and any other value,
            ' including negatives, → rdoKaitouOnly. rdoKougo is also the choice when the value is
            ' Nothing.
            If Not IsNothing(strctMySubject.iTestMakeOrder) Then
                If strctMySubject.iTestMakeOrder = 0 Then
                    strctSetOpt.rdoKougo.Checked = True
                ElseIf strctMySubject.iTestMakeOrder = 1 Then
                    strctSetOpt.rdoBetubetu.Checked = True
                ElseIf strctMySubject.iTestMakeOrder = 2 Then
                    strctSetOpt.rdoMondaiOnly.Checked = True
                Else
                    strctSetOpt.rdoKaitouOnly.Checked = True
                End If
            Else
                strctSetOpt.rdoKougo.Checked = True
            End If

            ' 'yes' in any case checks chkHistory, any other text clears it, and a missing value
            ' defaults to checked.
            If Not IsNothing(strctMySubject.sTestMakeHistory) Then
                If strctMySubject.sTestMakeHistory.ToLower = "yes" Then
                    strctSetOpt.chkHistory.Checked = True
                Else
                    strctSetOpt.chkHistory.Checked = False
                End If
            Else
                strctSetOpt.chkHistory.Checked = True
            End If

            ' sTestOutPutInfo is read by position, '1' meaning checked: 0 chkOPutFileNo, 1
            ' chkOPutNendo, 2 chkOPutNittei, 3 chkOPutMemo, 4 chkOPutJoken, 5 chkOPutBunrui, 6
            ' chkOPutBikou. Example: '1010000' checks only chkOPutFileNo and chkOPutNittei. A
            ' string shorter than 7 characters throws partway through, leaving the earlier boxes
            ' set and skipping everything after.
            If Not IsNothing(strctMySubject.sTestOutPutInfo) Then
                If strctMySubject.sTestOutPutInfo.Substring(0, 1) = "1" Then
                    strctSetOpt.chkOPutFileNo.Checked = True
                Else
                    strctSetOpt.chkOPutFileNo.Checked = False
                End If
                If strctMySubject.sTestOutPutInfo.Substring(1, 1) = "1" Then
                    strctSetOpt.chkOPutNendo.Checked = True
                Else
                    strctSetOpt.chkOPutNendo.Checked = False
                End If
                If strctMySubject.sTestOutPutInfo.Substring(2, 1) = "1" Then
                    strctSetOpt.chkOPutNittei.Checked = True
                Else
                    strctSetOpt.chkOPutNittei.Checked = False
                End If
                If strctMySubject.sTestOutPutInfo.Substring(3, 1) = "1" Then
                    strctSetOpt.chkOPutMemo.Checked = True
                Else
                    strctSetOpt.chkOPutMemo.Checked = False
                End If
                If strctMySubject.sTestOutPutInfo.Substring(4, 1) = "1" Then
                    strctSetOpt.chkOPutJoken.Checked = True
                Else
                    strctSetOpt.chkOPutJoken.Checked = False
                End If
                If strctMySubject.sTestOutPutInfo.Substring(5, 1) = "1" Then
                    strctSetOpt.chkOPutBunrui.Checked = True
                Else
                    strctSetOpt.chkOPutBunrui.Checked = False
                End If
                If strctMySubject.sTestOutPutInfo.Substring(6, 1) = "1" Then
                    strctSetOpt.chkOPutBikou.Checked = True
                Else
                    strctSetOpt.chkOPutBikou.Checked = False
                End If
            End If

            '取込年度チェックボックス関連（高校別初期有効年度）
            If Not IsNothing(strctMySubject.b2012) Or Not IsNothing(strctMySubject.b2011) Or Not IsNothing(strctMySubject.b2010) Or _
                    Not IsNothing(strctMySubject.b2009) Or Not IsNothing(strctMySubject.b2008) Or Not IsNothing(strctMySubject.b2007) Or _
                    Not IsNothing(strctMySubject.b2006) Or Not IsNothing(strctMySubject.b2005) Or Not IsNothing(strctMySubject.b2004) Or _
                    Not IsNothing(strctMySubject.b2003) Or Not IsNothing(strctMySubject.b2002) Or Not IsNothing(strctMySubject.b2001) Or Not IsNothing(strctMySubject.b2000) Then
                ' This block runs when at least one of b2000–b2012 is set. Each year's box is then
                ' checked only when its value equals True, and cleared otherwise.
                If strctMySubject.b2012 = True Then
                    strctSetOpt.chk2012.Checked = True
                Else
                    strctSetOpt.chk2012.Checked = False
                End If
                If strctMySubject.b2011 = True Then
                    strctSetOpt.chk2011.Checked = True
                Else
                    strctSetOpt.chk2011.Checked = False
                End If
                If strctMySubject.b2010 = True Then
                    strctSetOpt.chk2010.Checked = True
                Else
                    strctSetOpt.chk2010.Checked = False
                End If
                If strctMySubject.b2009 = True Then
                    strctSetOpt.chk2009.Checked = True
                Else
                    strctSetOpt.chk2009.Checked = False
                End If
                If strctMySubject.b2008 = True Then
                    strctSetOpt.chk2008.Checked = True
                Else
                    strctSetOpt.chk2008.Checked = False
                End If
                If strctMySubject.b2007 = True Then
                    strctSetOpt.chk2007.Checked = True
                Else
                    strctSetOpt.chk2007.Checked = False
                End If
                If strctMySubject.b2006 = True Then
                    strctSetOpt.chk2006.Checked = True
                Else
                    strctSetOpt.chk2006.Checked = False
                End If
                If strctMySubject.b2005 = True Then
                    strctSetOpt.chk2005.Checked = True
                Else
                    strctSetOpt.chk2005.Checked = False
                End If
                If strctMySubject.b2004 = True Then
                    strctSetOpt.chk2004.Checked = True
                Else
                    strctSetOpt.chk2004.Checked = False
                End If
                If strctMySubject.b2003 = True Then
                    strctSetOpt.chk2003.Checked = True
                Else
                    strctSetOpt.chk2003.Checked = False
                End If
                If strctMySubject.b2002 = True Then
                    strctSetOpt.chk2002.Checked = True
                Else
                    strctSetOpt.chk2002.Checked = False
                End If
                If strctMySubject.b2001 = True Then
                    strctSetOpt.chk2001.Checked = True
                Else
                    strctSetOpt.chk2001.Checked = False
                End If
                If strctMySubject.b2000 = True Then
                    strctSetOpt.chk2000.Checked = True
                Else
                    strctSetOpt.chk2000.Checked = False
                End If
            End If

            '全文化検索前設問設定
            If Not IsNothing(strctMySubject.sZenbunKensakuPreView) Then
                ' 'normal' in any case turns the preview on and any other value turns it off; a
                ' missing value leaves both buttons as they are.
                If strctMySubject.sZenbunKensakuPreView.ToLower = "normal" Then
                    strctSetOpt.rdoPreDspON.Checked = True
                Else
                    strctSetOpt.rdoPreDspOFF.Checked = True
                End If
            End If

            'データのアップデート方法
            If Not IsNothing(strctMySubject.iUpdateMode) Then
                ' Modes 0–2 mean automatic updating with a day, week or month interval; any value
                ' above 2 selects manual and sets no interval button. Example: 1 gives
                ' rdoUpdateAuto and rdoUpdateWeek, while 3 gives rdoUpdateManual only. A negative
                ' value selects automatic with no interval.
                If strctMySubject.iUpdateMode > 2 Then
                    strctSetOpt.rdoUpdateManual.Checked = True
                Else
                    strctSetOpt.rdoUpdateAuto.Checked = True
                End If
                Select Case strctMySubject.iUpdateMode
                    Case 0 : strctSetOpt.rdoUpdateDay.Checked = True
                    Case 1 : strctSetOpt.rdoUpdateWeek.Checked = True
                    Case 2 : strctSetOpt.rdoUpdateMonth.Checked = True
                End Select
            End If
            If Not IsNothing(strctMySubject.sUpdateFile) Then
                Dim TF As Boolean
                ' TF is False when sUpdateFile contains any '2' or '3', since removing them
                ' shortens the string. In that mode a position counts as selected only when it
                ' holds '3'; otherwise only '1' does. Example: '10010000' gives TF True and checks
                ' rdoUpdateFileAll and chkUpdateFileWord. '30230000' gives TF False and checks the
                ' same two, leaving the position holding '2' unchecked.
                If (strctMySubject.sUpdateFile.Replace("2", "").Length < strctMySubject.sUpdateFile.Length) Or (strctMySubject.sUpdateFile.Replace("3", "").Length < strctMySubject.sUpdateFile.Length) Then
                    TF = False
                Else
                    TF = True
                End If
                ' Positions 0–2 drive the all/parts/manual radio buttons and positions 3–7 the
                ' Word, Ichitaro, PDF, TXT and TXT0 boxes, so the string needs at least 8
                ' characters. TF also picks between rdoTargetAll and rdoTargetNotAll.
                strctSetOpt.rdoUpdateFileAll.Checked = strctMySubject.sUpdateFile.Substring(0, 1) = IIf(TF, "1", "3")
                strctSetOpt.rdoUpdateFileParts.Checked = strctMySubject.sUpdateFile.Substring(1, 1) = IIf(TF, "1", "3")
                strctSetOpt.rdoUpdateFileManual.Checked = strctMySubject.sUpdateFile.Substring(2, 1) = IIf(TF, "1", "3")
                strctSetOpt.chkUpdateFileWord.Checked = strctMySubject.sUpdateFile.Substring(3, 1) = IIf(TF, "1", "3")
                strctSetOpt.chkUpdateFileIchitaro.Checked = strctMySubject.sUpdateFile.Substring(4, 1) = IIf(TF, "1", "3")
                strctSetOpt.chkUpdateFilePDF.Checked = strctMySubject.sUpdateFile.Substring(5, 1) = IIf(TF, "1", "3")
                strctSetOpt.chkUpdateFileTXT.Checked = strctMySubject.sUpdateFile.Substring(6, 1) = IIf(TF, "1", "3")
                strctSetOpt.chkUpdateFileTXT0.Checked = strctMySubject.sUpdateFile.Substring(7, 1) = IIf(TF, "1", "3")
                strctSetOpt.rdoTargetAll.Checked = TF
                strctSetOpt.rdoTargetNotAll.Checked = Not TF
            End If
            'プロクシ関連
            strctSetOpt.chkUseProxy.Checked = pb_bUseProxy
            ' Val reads the leading number from the port string, so '8080' becomes 8080 and a
            ' non-numeric or empty string becomes 0.
            strctSetOpt.txtProxyURL.Text = pb_sProxyURL
            strctSetOpt.nudProxyPort.Value = Val(pb_sProxyPort)

            ' A missing user level is stored back as 'normal'. This runs last, so an earlier
            ' exception leaves it unset.
            If IsNothing(strctMySubject.sUserLevel) Then
                strctMySubject.sUserLevel = "normal"
            End If
        Catch ex As Exception
            ' Any exception above ends the routine here, and controls already set keep their
            ' values.
            MessageBox.Show("(SetOption)エラー番号：" & Err.Number & vbCrLf & Err.Description, MSGTTL_ERR)
        End Try
    End Sub

End Module
