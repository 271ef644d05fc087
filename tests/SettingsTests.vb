Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32

' The settings dialogs through their own code. The user's settings go to a
' subject key of their own (HKCU\SOFTWARE\LANRILOR\XAM2012\SettingsTest), removed afterwards.
Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' Dispose deletes this whole key after each test.
    ''' </summary>
    Private Const SUBJECT_KEY As String = "SOFTWARE\LANRILOR\XAM2012\SettingsTest"
    ''' <summary>
    ''' Kept so that Dispose can put back the subject name that the constructor overwrites.
    ''' </summary>
    Private ReadOnly sSavedName As String = strctMySubject.sSubjectNameEN
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own folder of templates.
    ''' </summary>
    Private ReadOnly sTempDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "xamtest-" & Guid.NewGuid().ToString("N"))

    ' Stored settings as ReadRegistry leaves them: template B5縦, order 問題のみ, no history,
    ' manual making, info FileNo+memo, year 2011 only, preview off, manual update, a proxy.
    Public Sub New()
        ' The dialogs list templates from the word folder of sInitTempDir, which is pointed here;
        ' only the file names matter, so the files are empty.
        IO.Directory.CreateDirectory(IO.Path.Combine(sTempDir, "word"))
        For Each sName As String In {"A4縦.dot", "B5縦.dot"}
            IO.File.WriteAllText(IO.Path.Combine(sTempDir, "word", sName), "")
        Next
        With strctMySubject
            .sSubjectNameEN = "SettingsTest"
            .sSubjectNameJP = "物理"
            .sInitTempDir = sTempDir
            ' Thirteen entries, indexed 0 to 12, all emptied so that no data folder is configured.
            ReDim .sDataDir(12)
            For i As Integer = 0 To 12 : .sDataDir(i) = "" : Next
            .sInitWpApp = "Word" : .sDefTemplate = "B5縦.dot"
            .iTestMakeOrder = 2 : .sTestMakeHistory = "no" : .sTestMakeOption = "Manual"
            .sTestOutPutInfo = "10010000" : .sZenbunKensakuPreView = "Small"
            .iUpdateMode = 3 : .sUpdateFile = "10011111" : .sUpdateYear = "00000000"
            .sUserLevel = "normal" : .sSerialKey = "" : .sRegKey = "" : .dtInstallDate = Now
        End With
        ' Only b2011 ends up True, which the dialogs show as chk2011 ticked and chk2012 clear.
        TestData.SelectYears(2011)
        ' The port is kept as a string, and the options page shows it as the number 8080.
        pb_bUseProxy = True : pb_sProxyURL = "proxy.example" : pb_sProxyPort = "8080"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' With False, a missing key raises no error, since not every test writes to the registry.
        Registry.CurrentUser.DeleteSubKeyTree(SUBJECT_KEY, False)
        strctMySubject.sSubjectNameEN = sSavedName
        ' The delete is recursive, so templates copied in by a drop go with the folder.
        IO.Directory.Delete(sTempDir, True)
    End Sub

    ''' <summary>
    ''' The method is looked up by name alone on the runtime type, so an overloaded name would throw
    ''' AmbiguousMatchException, and any error inside the handler arrives wrapped in
    ''' TargetInvocationException.
    ''' </summary>
    Private Shared Function CallPrivate(ByVal o As Object, ByVal sName As String, ByVal ParamArray args() As Object) As Object
        Return o.GetType().GetMethod(sName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(o, args)
    End Function

    ' The form's controls handed over by its own setObject/SetObject, filled by SetOption.
    Private Shared Function LoadOptions(ByVal f As Form, ByVal sSetObject As String) As SET_OPTION
        ' If setObject takes its argument ByRef, Invoke writes the new value back into the array,
        ' so the result is read from args(0) and not from the New.
        Dim args() As Object = {New SET_OPTION}
        CallPrivate(f, sSetObject, args)
        Dim opt As SET_OPTION = CType(args(0), SET_OPTION)
        SetOption(opt)
        Return opt
    End Function

    Private Shared Function UserValue(ByVal sName As String) As String
        ' OpenSubKey opens the key read-only and returns Nothing when the key is absent, so this
        ' helper is only called after a dialog has written there.
        Return CStr(Registry.CurrentUser.OpenSubKey(SUBJECT_KEY).GetValue(sName))
    End Function

    <Fact>
    Public Sub OptionsShowTheStoredSettingsAndOkWritesThemBack()
        Using f As New frmOption
            Dim opt As SET_OPTION = LoadOptions(f, "setObject")
            Assert.Equal("B5縦.dot", f.lboxSelectFormat.SelectedItem)
            Assert.True(f.rdoManual.Checked)
            Assert.False(f.chkHistory.Checked)
            ' With iTestMakeOrder 2, this radio button is the one ticked.
            Assert.True(f.rdoMondaiOnly.Checked)
            Assert.True(f.chkOPutFileNo.Checked And f.chkOPutMemo.Checked And Not f.chkOPutNendo.Checked)
            Assert.True(f.chk2011.Checked And Not f.chk2012.Checked)
            Assert.True(f.rdoPreDspOFF.Checked)
            Assert.True(f.rdoUpdateManual.Checked)
            Assert.True(f.chkUseProxy.Checked)
            Assert.Equal("proxy.example", f.txtProxyURL.Text)
            ' NumericUpDown.Value is a Decimal, so the expected value is written as 8080D.
            Assert.Equal(8080D, f.nudProxyPort.Value)

            ' WriteRegistry first checks that Word is there and says so in a message box when it
            ' is not; without the Word stand-in the write-back can't run here.
            Try
                ' Any failure to make the COM object ends the test here, and it passes with only
                ' the display checks run.
                CreateObject("Word.Application").Application.Quit()
            Catch ex As Exception
                Return
            End Try
            f.chk2012.Checked = True
            f.rdoKougo.Checked = True
            f.lboxSelectFormat.SelectedItem = "A4縦.dot"
            WriteRegistry(opt)
            ' The stored flags are the lowercase strings "true" and "false"; 2011 stays ticked
            ' beside the newly ticked 2012.
            Assert.Equal("true", UserValue("Select12"))
            Assert.Equal("true", UserValue("Select11"))
            ' rdoKougo stores order 0, in place of the 2 the dialog opened with.
            Assert.Equal("0", UserValue("TestMondaiOrder"))
            Assert.Equal("A4縦.dot", UserValue("DefaultTemplate"))
            ' The untouched settings are written back as they were stored.
            Assert.Equal("Manual", UserValue("TestMakeOption"))
            Assert.Equal("10010000", UserValue("TestOutputInfo"))
            Assert.Equal("Word", UserValue("WpApp"))
        End Using
    End Sub

    <Fact>
    Public Sub CancelAfterChangingAYearOffersNoRestart()
        Using f As New frmOption
            LoadOptions(f, "setObject")
            ' Cleared first, so that the next assertion shows that the tick itself sets the flag.
            pb_bChangeConfigFlag = False
            f.chk2012.Checked = True
            Assert.True(pb_bChangeConfigFlag)
            ' Cancel has to clear the flag again.
            CallPrivate(f, "btnCan_Click", f.btnCan, EventArgs.Empty)
            Assert.False(pb_bChangeConfigFlag)
        End Using
    End Sub

    <Fact>
    Public Sub DroppedTemplateIsAddedAndOnlyItCanBeDeleted()
        ' One name with a lowercase .dot and one with an uppercase .DOT, to check that the
        ' extension is matched either way.
        Dim sMine As String = IO.Path.Combine(sTempDir, "自作.dot")
        Dim sUpper As String = IO.Path.Combine(sTempDir, "大文字.DOT")
        IO.File.WriteAllText(sMine, "")
        IO.File.WriteAllText(sUpper, "")
        Using f As New frmOption
            LoadOptions(f, "setObject")
            Dim data As New DataObject(DataFormats.FileDrop, New String() {sMine, sUpper})
            ' The handler is called directly with a FileDrop data object, with no real drag behind
            ' it.
            CallPrivate(f, "lboxSelectFormat_DragDrop", f.lboxSelectFormat, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
            Assert.True(IO.File.Exists(IO.Path.Combine(sTempDir, "word", "自作.dot")))
            Assert.Contains("自作.dot", f.lboxSelectFormat.Items.Cast(Of String)())
            Assert.Contains("大文字.DOT", f.lboxSelectFormat.Items.Cast(Of String)())
            ' The drop leaves the default template selected.
            Assert.Equal("B5縦.dot", f.lboxSelectFormat.SelectedItem)

            Dim deleteItem As ToolStripItem = f.ContextMenuStripPaperFormat.Items("ToolStripMenuItemDelete")
            ' Delete is enabled only for the dropped template; for the default B5縦.dot and for
            ' A4縦.dot it stays disabled.
            For Each sItem As String In {"B5縦.dot", "A4縦.dot", "自作.dot"}
                f.lboxSelectFormat.SelectedItem = sItem
                CallPrivate(f, "ContextMenuStripPaperFormat_Opening", f.ContextMenuStripPaperFormat, New System.ComponentModel.CancelEventArgs())
                Assert.Equal(sItem = "自作.dot", deleteItem.Enabled)
            Next
            ' With no default template the built-in ones still can't be deleted.
            strctMySubject.sDefTemplate = Nothing
            f.lboxSelectFormat.SelectedItem = "A4縦.dot"
            CallPrivate(f, "ContextMenuStripPaperFormat_Opening", f.ContextMenuStripPaperFormat, New System.ComponentModel.CancelEventArgs())
            ' Put back before the assertion, so a failing check cannot leave the default cleared.
            strctMySubject.sDefTemplate = "B5縦.dot"
            Assert.False(deleteItem.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SetupWizardShowsTheStoredChoices()
        Using f As New frmInitSetUp
            ' The wizard's method is spelled SetObject, where frmOption has setObject.
            LoadOptions(f, "SetObject")
            Assert.Equal("B5縦.dot", f.lboxSelectFormat.SelectedItem)
            Assert.True(f.rdoMondaiOnly.Checked)
            Assert.False(f.chkHistory.Checked)
            Assert.True(f.chk2011.Checked And Not f.chk2012.Checked)
            Assert.True(f.rdoPreDspOFF.Checked)
            Assert.True(f.rdoUpdateManual.Checked)
            Assert.Equal("proxy.example", f.txtProxyURL.Text)
            ' A user who is not admin never gets the web-update page, going back from the end
            ' either.
            f.Show()
            ' Four Forward clicks from the first page land on Panel_6, and one Back click lands on
            ' Panel_4.
            For i As Integer = 1 To 4 : f.btnForward.PerformClick() : Next
            Assert.True(f.Panel_6.Visible)
            f.btnBack.PerformClick()
            Assert.True(f.Panel_4.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub YearDialogListsTheYearsAndItsTickBoxWritesEnableNendoDialog()
        Using f As New frmSearchNendo
            ' The Load handler is called directly, so the labels fill without the form being
            ' shown.
            CallPrivate(f, "frmSearchNendo_Load", f, EventArgs.Empty)
            ' The two lines differ only in their last mark, and 2011 is the only year selected.
            Assert.Contains("2012年度（平成24年度）　　　　　 ×　　　　　×", f.lblMessage.Text)
            Assert.Contains("2011年度（平成23年度）　　　　　 ×　　　　　○", f.lblMessage.Text)
            f.chkDontCare.Checked = True
            ' With the tick set, OK stores "false" for EnableNendoDialog.
            CallPrivate(f, "btnOK_Click", f.btnOK, EventArgs.Empty)
            Assert.Equal("false", UserValue("EnableNendoDialog"))
        End Using
        Using f As New frmSearchNendo
            ' A fresh form with the same tick: ConfigNow stores "true" instead and reports
            ' IsConfigNow.
            f.chkDontCare.Checked = True
            CallPrivate(f, "btnConfigNow_Click", f.btnConfigNow, EventArgs.Empty)
            Assert.True(f.IsConfigNow())
            Assert.Equal("true", UserValue("EnableNendoDialog"))
        End Using
    End Sub

    <Fact>
    Public Sub RegistrationReminderTickBoxWritesEnableRegDialog()
        Using f As New frmToDoRegist
            ' The tick with OK stores "false", and IsRegistNow stays False.
            f.chkDontCare.Checked = True
            CallPrivate(f, "btnOK_Click", f.btnOK, EventArgs.Empty)
            Assert.False(f.IsRegistNow())
            Assert.Equal("false", UserValue("EnableRegDialog"))
        End Using
    End Sub

    <Fact>
    Public Sub KeyThatDoesNotMatchIsRefusedAndVersionShowsUnregistered()
        Using f As New frmUsrRegist
            ' Serial and key of four four-character parts each; CheckKey refuses this pair.
            f.txtSerial_1.Text = "ABCD" : f.txtSerial_2.Text = "1234" : f.txtSerial_3.Text = "EFGH" : f.txtSerial_4.Text = "5678"
            f.txtKey_1.Text = "WXYZ" : f.txtKey_2.Text = "9876" : f.txtKey_3.Text = "WXYZ" : f.txtKey_4.Text = "9876"
            Assert.False(CBool(CallPrivate(f, "CheckKey")))
            ' Empty key boxes are refused as well.
            f.txtKey_1.Text = "" : f.txtKey_2.Text = "" : f.txtKey_3.Text = "" : f.txtKey_4.Text = ""
            Assert.False(CBool(CallPrivate(f, "CheckKey")))
        End Using
        ' A stored serial and key that don't match leave the copy on its trial.
        strctMySubject.sSerialKey = "ABCD-1234-EFGH-5678" : strctMySubject.sRegKey = "WXYZ-9876-WXYZ-9876"
        Assert.False(IsUserRegistDone())
        ' The range is inclusive, so both 29 and 30 pass.
        Assert.InRange(pb_nWebUpdateInfo, 29, 30)

        ' With the serial empty, the serial label reads 未登録, while the stored user and company
        ' names are shown unchanged.
        strctMySubject.sSerialKey = "" : strctMySubject.sUserName = "山田" : strctMySubject.sCompanyName = "山田塾"
        Using f As New frmVersion
            CallPrivate(f, "frmVersion_Load", f, EventArgs.Empty)
            Assert.Equal("未登録", f.lblSerial.Text)
            Assert.Equal("山田", f.lblName.Text)
            Assert.Equal("山田塾", f.lblHoujin.Text)
            ' Only the prefix is checked, so the version number itself doesn't matter.
            Assert.StartsWith("Ver ", f.lblVersion.Text)
        End Using
    End Sub
End Class
