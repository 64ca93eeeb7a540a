Imports System.Net
Imports System.Reflection
Imports Microsoft.Win32
Imports SytaVia

''' <summary>The program's screens, driven as a user drives them under Xvfb.</summary>
Public Class ScreenTests
    Implements IDisposable

    Private ReadOnly sb As New Sandbox
    ''' <summary>
    ''' Answers every message box for the whole test and records each caption in order.
    ''' </summary>
    Private ReadOnly boxes As New MessageBoxes

    Public Sub New()
        SamHistoryWiper.logDebug = sb.Log
        ' Reset for every test because the paid-purchase test ends the trial by setting TrialMode
        ' to False.
        SamHistoryWiper.TrialMode = True
        ' Mail to the vendor's service goes to a closed local port: the notice fails at once.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:9")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        boxes.Dispose()
        DeleteKey(Registry.CurrentUser, SamHistoryWiper.AppRegKey)
        sb.Dispose()
    End Sub

    Private Shared Function Hosted(ByVal c As Control) As Form
        ' Puts a user control on a shown form so it is created as on screen. The caller disposes
        ' the returned form.
        Dim f As New Form
        f.Controls.Add(c)
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub SplashRejectsBadEntriesAndEveryLicenceCheckRefusesASerial()
        Using splash As New formSplash("Trial", "pub", "act", "ref", "http://store.example")
            splash.txtSerialNumber.Text = "X"
            ' Each call stops at the first bad field. Serial "X" gives "Invalid Serial Number",
            ' and a well-formed serial with "no-at-sign" gives "Invalid Email". The one-letter
            ' first name raises a third box, whose caption is only counted.
            Assert.False(splash.validateSN())
            splash.txtSerialNumber.Text = "ESG-1234-5678"
            splash.txtEmail.Text = "no-at-sign"
            Assert.False(splash.validateSN())
            splash.txtEmail.Text = "me@example.org"
            splash.TxtFirstName.Text = "J"
            splash.TxtLastName.Text = "Doe"
            Assert.False(splash.validateSN())
            Assert.Equal({"Invalid Serial Number", "Invalid Email"}, boxes.Captions.Take(2).ToArray())
            Assert.Equal(3, boxes.Captions.Count)

            splash.TxtFirstName.Text = "Jane"
            ' With every field acceptable, the stub's ValidateSerialNumber returns 0. The check
            ' still fails with "Invalid Serial Number", and the trial stays on.
            Assert.False(splash.validateSN())
            Assert.Equal("Invalid Serial Number", boxes.Captions.Last())
            Assert.True(SamHistoryWiper.TrialMode)
            Assert.False(splash.isSuccess)
        End Using
    End Sub

    <Fact>
    Public Sub SplashPurchaseClickRunsTheUnpaidPurchase()
        Using splash As New formSplash("Trial", "pub", "act", "ref", "http://store.example")
            splash.Show()
            Click(splash.ButEStore)
            Assert.True(splash.Visible)
            Dim log = Path.Combine(sb.Base, "debug.log")
            ' Polls for up to 100 × 20 ms, two seconds, because the purchase log line may be
            ' written after Click returns. The stub answers -1 (Unpaid) unless
            ' setPaidForTest(True) was called.
            For i = 1 To 100
                If File.Exists(log) AndAlso File.ReadAllText(log).Contains("purchase returned") Then Exit For
                Threading.Thread.Sleep(20)
            Next
            Assert.Contains("purchase returned -1", File.ReadAllText(log))
            Assert.True(SamHistoryWiper.TrialMode)
        End Using
    End Sub

    <Fact>
    Public Sub PaidPurchaseEndsTheTrialAndHidesBuyNow()
        ' The paid flag is Shared, so the Finally block turns it back off for the tests that run
        ' after this one.
        ESELLERATECONTROL365Lib.eSellerClass.setPaidForTest(True)
        Try
            Using report As New FormPrivacyReport(sb.Log)
                report.Show()
                Click(report.ButBuyNow)
                ' Up to 200 × 10 ms. DoEvents lets queued window messages run, so the button can
                ' be hidden while the loop waits.
                For i = 1 To 200
                    If Not report.ButBuyNow.Visible Then Exit For
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                Next
                Assert.False(report.ButBuyNow.Visible)
                Assert.False(SamHistoryWiper.TrialMode)
            End Using
        Finally
            ESELLERATECONTROL365Lib.eSellerClass.setPaidForTest(False)
        End Try
    End Sub

    <Fact>
    Public Sub CookieManagerListsMovesPostsAndCloses()
        Using cm As New CookieManager
            cm.populateCookies()
            ' With no IE cookies, the list holds one placeholder line instead of file names.
            Assert.Equal({"IE Cookies not available."}, cm.chkCookiesList.Items.Cast(Of String).ToArray())

            cm.chkCookiesList.Items.Clear()
            cm.set1stList(New String() {"a.txt", "b.txt", "c.txt"})
            cm.chkCookiesList.SetItemChecked(0, True)
            cm.chkCookiesList.SetItemChecked(2, True)
            ' Items 0 and 2 (a.txt and c.txt) are checked, so those two move to the save list and
            ' b.txt stays behind.
            cm.addCheckItemsTo(cm.chkCookiesList, cm.chkSaveCookies)
            Assert.Equal({"b.txt"}, cm.chkCookiesList.Items.Cast(Of String).ToArray())
            Assert.Equal({"a.txt", "c.txt"}, cm.chkSaveCookies.Items.Cast(Of String).ToArray())
            cm.chkSaveCookies.SetItemChecked(1, True)
            ' Index 1 of the save list is c.txt. Only its removal from the save list is asserted.
            cm.removeCheckItems(cm.chkCookiesList, cm.chkSaveCookies)
            Assert.Equal({"a.txt"}, cm.chkSaveCookies.Items.Cast(Of String).ToArray())

            Dim posted As String() = Nothing, closed = 0
            AddHandler cm.ListPostedEvent, Sub(s, items) posted = items.Cast(Of String).ToArray()
            AddHandler cm.closing, Sub(s, o) closed += 1
            ' TbSave raises ListPostedEvent with the save list's items. tbExit raises closing
            ' exactly once.
            ClickToolBar(cm.ToolBar1, cm.TbSave)
            Assert.Equal({"a.txt"}, posted)

            ClickToolBar(cm.ToolBar1, cm.tbCleanIndex)
            Assert.Equal("Easy SpaceGuard Service not installed, can not schedule cleaning.", cm.LblMsg.Text)

            ClickToolBar(cm.ToolBar1, cm.tbExit)
            Assert.Equal(1, closed)
        End Using
    End Sub

    <Fact>
    Public Sub StartupManagerListsDisablesEnablesAndRemoves()
        Const run = "Software\Microsoft\Windows\CurrentVersion\Run"
        ' A registry entry named as the win.ini one: a win.ini row must not act on it.
        SetValues(Registry.CurrentUser, run, "StartupTest", "/opt/tool/tool.exe /min", "/opt/old/loader.exe", "/opt/old/loader.exe")
        File.WriteAllText(sb.WinDir & "\win.ini", "[windows]" & vbLf & "load=/opt/old/loader.exe" & vbLf & "run=" & vbLf)
        Dim wsm As New WinStartupManager
        Dim host = Hosted(wsm)
        Try
            Dim items = wsm.ctlWSMListView.Items.Cast(Of ListViewItem)
            Dim regItem = items.Single(Function(i) i.Text = "StartupTest")
            Dim iniItem = items.Single(Function(i) i.Text = "/opt/old/loader.exe" AndAlso i.SubItems(1).Text = "Win.Ini")
            Assert.Equal("Current User", regItem.SubItems(1).Text)
            Assert.Equal("Win.Ini", iniItem.SubItems(1).Text)
            ' Opens the Run key again on each call, so every read sees the current value. A
            ' deleted value reads as Nothing.
            Dim value = Function(name As String) Registry.CurrentUser.OpenSubKey(run).GetValue(name)

            regItem.Checked = True
            iniItem.Checked = True
            ClickToolBar(wsm.ToolBar1, wsm.tbDisable)
            ' Disabling a registry row puts ";" in front of its value, and enabling strips it
            ' again.
            Assert.Equal(";/opt/tool/tool.exe /min", value("StartupTest"))
            Assert.Equal("Disabled", regItem.SubItems(3).Text)
            ' Disable on the checked Win.Ini row leaves the load line in win.ini, and leaves the
            ' registry value of the same name as it was.
            Assert.Contains("load=/opt/old/loader.exe", File.ReadAllText(sb.WinDir & "\win.ini"))
            Assert.Equal("/opt/old/loader.exe", value("/opt/old/loader.exe"))
            ClickToolBar(wsm.ToolBar1, wsm.tbEnable)
            Assert.Equal("/opt/tool/tool.exe /min", value("StartupTest"))

            ClickToolBar(wsm.ToolBar1, wsm.tbRemove)
            Assert.Null(value("StartupTest"))
            Assert.Equal("/opt/old/loader.exe", value("/opt/old/loader.exe"))
            ' Remove deletes the StartupTest value and the win.ini load entry, but not the
            ' same-named registry value. Both rows leave the list.
            Assert.DoesNotContain("loader.exe", File.ReadAllText(sb.WinDir & "\win.ini"))
            Assert.Empty(wsm.ctlWSMListView.Items.Cast(Of ListViewItem).Where(Function(i) i.Text = "StartupTest" OrElse i.SubItems(1).Text = "Win.Ini" AndAlso i.Text = "/opt/old/loader.exe"))
        Finally
            host.Dispose()
            ' DeleteValue with False does not throw when Remove has already deleted the value.
            Registry.CurrentUser.OpenSubKey(run, True).DeleteValue("StartupTest", False)
            Registry.CurrentUser.OpenSubKey(run, True).DeleteValue("/opt/old/loader.exe", False)
        End Try
    End Sub

    <Fact>
    Public Sub StartupManagerShowsVersionInfoOfTheSelectedEntry()
        ' The test assembly is copied into WinDir, so the relative sytavia.exe in the command
        ' below names a real file.
        File.Copy(GetType(WinStartupManager).Assembly.Location, Path.Combine(sb.WinDir, "sytavia.exe"))
        Dim wsm As New WinStartupManager
        Dim host = Hosted(wsm)
        Try
            wsm.AddNameValuePair("SytaVia", "Current User", "sytavia.exe /background", WinStartupManager.statusType.startup)
            Dim item = wsm.ctlWSMListView.Items(wsm.ctlWSMListView.Items.Count - 1)
            wsm.ctlWSMListView.FocusedItem = item
            item.Selected = True
            ' Selecting the focused row is expected to fill LblMsg with text starting "[File]
            ' SytaVia".
            Assert.StartsWith("[File] SytaVia", wsm.LblMsg.Text)
        Finally
            host.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ExecutableIsCutFromItsSwitchesAndSearchedForInWindowsFolders()
        ' A quoted path loses its quotes and its switch. An unquoted path is cut at the first
        ' space, and case is kept, as with APP.EXE.
        Assert.Equal("C:\Tools\app.exe", GeneralModule.getExecutable("""C:\Tools\app.exe"" /s"))
        Assert.Equal("C:\Tools\app.exe", GeneralModule.getExecutable("C:\Tools\app.exe arg"))
        Assert.Equal("C:\Tools\APP.EXE", GeneralModule.getExecutable("C:\Tools\APP.EXE arg"))
        Dim notepad = Sandbox.MakeFile(Path.Combine(sb.WinDir, "notepad.exe"))
        ' A bare name found in WinDir comes back as that full path. A name found nowhere comes
        ' back unchanged.
        Assert.Equal(notepad, GeneralModule.getExecutable("notepad.exe a.txt"))
        Assert.Equal("missing.exe", GeneralModule.getExecutable("missing.exe"))
    End Sub

    <Fact>
    Public Sub PrivacyReportCountsRunHistoryAndDeletesNothingInTrialMode()
        Const key = "Software\Microsoft\Windows\CurrentVersion\Explorer\RunMRU"
        ' Name/value pairs: two entries plus MRUList. The report counts 2 items, because MRUList
        ' is not one of them.
        SetValues(Registry.CurrentUser, key, "a", "cmd\1", "b", "regedit\1", "MRUList", "ba")
        Try
            Using report As New FormPrivacyReport(sb.Log)
                report.Show()
                Assert.Equal(2, report.LstRunHistory.Items.Count)
                Assert.Equal("Total Number of Run History Items:  2", report.LblMsgHistory.Text)
                Assert.Equal(400, report.ProgressBar1.Maximum)
                ' The bar's Maximum is 400, and it ends at the cookie count + 2 run-history items
                ' + the recent-item count.
                Assert.Equal(report.chkCookiesList.Items.Count + 2 + report.lstRecent.Items.Count, report.ProgressBar1.Value)
                Assert.True(report.ButBuyNow.Visible)

                boxes.Answer = DialogResult.No
                report.LstRunHistory.SetItemChecked(0, True)
                Click(report.ButDeleteMRU)
                ' In trial mode the delete shows exactly one box with this caption. All three
                ' values, MRUList included, stay in the key.
                Assert.Equal("Evaluation Mode - Feature not available", boxes.Captions.Single())
                Assert.Equal(3, Registry.CurrentUser.OpenSubKey(key).GetValueNames().Length)
            End Using
        Finally
            DeleteKey(Registry.CurrentUser, key)
        End Try
    End Sub

    <Fact>
    Public Sub CleanPopupRaisesTheActionThenTheChoiceAndCloses()
        Dim browserButton As New Button With {.Enabled = False}
        Dim ctl As New ctlCleanUpSpecific("Firefox", browserButton)
        Dim popup As New frmPopup(ctl)
        Dim seen As New List(Of String)
        AddHandler ctl.eventOccured, Sub(s, id) seen.Add("event:" & id)
        AddHandler ctl.ItemClicked, Sub(s, table) seen.Add(table("BrowserID") & "/" & table("EventID"))
        popup.Show()

        Click(ctl.ButHistory)
        ' eventOccured fires before ItemClicked. Then the popup records History as its choice,
        ' disposes itself, and re-enables the disabled browser button it was given.
        Assert.Equal({"event:History", "Firefox/History"}, seen)
        Assert.Equal("History", popup.SelectedItem)
        Assert.True(popup.IsDisposed)
        Assert.True(browserButton.Enabled)
    End Sub

    <Fact>
    Public Sub PasswordFormStagesAndButtons()
        Using pwd As New FormPassword
            pwd.Show()
            pwd.setStage("Authenticate")
            ' Only the FirstTime stage shows the confirm-password panel.
            Assert.False(pwd.pnConfirmPassword.Visible)
            pwd.setStage("FirstTime")
            Assert.True(pwd.pnConfirmPassword.Visible)

            Click(pwd.ButCancel)
            Assert.True(pwd.isCanceled)
            Assert.False(pwd.Visible)
            ' Clicked after Cancel has hidden the form. OK clears isCanceled again.
            Click(pwd.ButOK)
            Assert.False(pwd.isCanceled)
        End Using
    End Sub

    <Fact>
    Public Sub UndockableWindowAsksItsChildToClose()
        Using window As New FormUndockable
            Dim child As New CookieManager
            Dim closings = 0
            AddHandler child.closing, Sub(s, o) closings += 1
            window.addControl(child)
            Assert.Equal(child.getTitle(), window.Text)
            window.Show()
            ' While a child is docked, Close raises the child's closing event once and the window
            ' is not disposed. After removeControl, Close disposes it and raises nothing more.
            window.Close()
            Assert.Equal(1, closings)
            Assert.False(window.IsDisposed)

            window.removeControl()
            window.Close()
            Assert.Equal(1, closings)
            Assert.True(window.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub UndockableWindowBlinksItsStatusWhileStillAnswering()
        Using window As New FormUndockable
            window.Show()
            Dim bar = Find(Of StatusBar)(window, "StatusBar1")
            bar.Text = "Docked"
            ' Timer1 is a non-public property, and OnTick is called through reflection to fire one
            ' tick at once. The tick must return within a second.
            Dim timer = CType(GetType(FormUndockable).GetProperty("Timer1", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(window), Timer)
            Dim watch = Stopwatch.StartNew()
            GetType(Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(timer, {EventArgs.Empty})
            Assert.InRange(watch.ElapsedMilliseconds, 0, 1000)
            Dim shown As New List(Of String)
            ' For four seconds the test pumps messages and records each change of the status text.
            ' It expects "Docked" blanked and restored four times, ending on "Docked".
            Do While watch.ElapsedMilliseconds < 4000
                Application.DoEvents()
                If shown.LastOrDefault() <> bar.Text Then shown.Add(bar.Text)
                Threading.Thread.Sleep(20)
            Loop
            Assert.Equal({"Docked", "", "Docked", "", "Docked", "", "Docked", "", "Docked"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub ColorSchemePickerRaisesThePictureTagThenClosed()
        Using picker As New ColorSchemePickerCtl
            Dim seen As New List(Of String)
            AddHandler picker.ItemClicked, Sub(s, maps) seen.Add("id:" & maps("id"))
            AddHandler picker.eventHideToOccured, Sub(s, id) seen.Add("hide:" & id)
            AddHandler picker.eventOccured, Sub(s, id) seen.Add("event:" & id)
            picker.PictureBox3.Tag = "blue"
            Click(picker.PictureBox3)
            ' One click raises ItemClicked with the picture's Tag as id, then eventHideToOccured,
            ' then eventOccured, both with "closed".
            Assert.Equal({"id:blue", "hide:closed", "event:closed"}, seen)
        End Using
    End Sub

    <Fact>
    Public Sub ProgressCloseClosesItsPopup()
        Dim progress As New ctlProgress
        Dim popup As New frmPopup
        popup.addCleanControl(progress)
        popup.Show()
        ' setClose on the hosted progress control disposes the popup that holds it.
        progress.setClose()
        Assert.True(popup.IsDisposed)
    End Sub
End Class
