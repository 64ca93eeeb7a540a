Imports System.IO
Imports alsarix.CleanUpLibrary

''' <summary>
''' The main window: the tool buttons on the left, the open pane on the right and the cleaners'
''' messages on the status line.
''' </summary>
Public Class FormMain
    Implements iCleanUpMessageReceiver

    ''' <summary>The cookies kept out of clean-ups, as the cleaners' exception list file.</summary>
    Private ReadOnly keepListFile As String = Path.Combine(SamHistoryWiper.Repository, "cookies.lst")

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub showPane(ByVal pane As Control)
        Dim right As Panel = EzSplitPanelV1.getRightPanel()
        ' ToArray takes a snapshot first, because disposing a child removes it from
        ' right.Controls, and that would change the collection while the loop walks it. So the
        ' right panel holds at most one pane: the one added below.
        For Each c As Control In right.Controls.Cast(Of Control)().ToArray()
            c.Dispose()
        Next
        pane.Dock = DockStyle.Fill
        right.Controls.Add(pane)
    End Sub

    ''' <summary>Disposing the pane also takes it out of the right panel.</summary>
    Private Sub removePane(ByVal sender As Object, ByVal obj As Object)
        ' Wired to each pane's closing event, so sender is the pane itself. After it is disposed,
        ' the right panel stays empty until another tool button shows a pane.
        CType(sender, Control).Dispose()
    End Sub

    Private Sub ButPrivacyReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButPrivacyReport.Click
        ' A new report is built on every click and owned by this window. Passing the debug log
        ' lets its logging paths work.
        Dim report As New FormPrivacyReport(SamHistoryWiper.logDebug)
        report.Show(Me)
    End Sub

    Private Sub ButRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButRegister.Click
        SamHistoryWiper.showSplash()
    End Sub

    Private Sub ButStartupManager_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButStartupManager.Click
        Dim wsm As New WinStartupManager
        AddHandler wsm.closing, AddressOf removePane
        showPane(wsm)
    End Sub

    Private Sub ButCookieManager_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButCookieManager.Click
        Dim cm As New CookieManager
        ' The cookie list is filled before the keep list is set. The keep list comes from a wiper
        ' prepared by newWiper, so it reflects keepListFile as it is now.
        cm.populateCookies()
        ' set2ndList takes a VB Collection, so each entry of the exception list is copied into
        ' one.
        Dim keep As New Collection
        For Each item As String In newWiper(New clsWiper).getExceptionList()
            keep.Add(item)
        Next
        cm.set2ndList(keep)
        ' Posting the list saves the keep list and scheduling an index clean-up arms a reboot
        ' deletion. Closing disposes the pane.
        AddHandler cm.ListPostedEvent, AddressOf saveKeepList
        AddHandler cm.ScheduleCookieIndexCleanUp, AddressOf scheduleIndexCleanUp
        AddHandler cm.closing, AddressOf removePane
        showPane(cm)
    End Sub

    ''' <summary>
    ''' items is the whole posted collection, not just checked entries, so every entry is saved and
    ''' counted. For example, 3 entries give "3 cookies kept out of clean-ups."
    ''' </summary>
    Private Sub saveKeepList(ByVal sender As Object, ByVal items As CheckedListBox.ObjectCollection)
        Dim w As New clsWiper
        w.setLog(SamHistoryWiper.logDebug)
        For Each item As String In items
            w.add(item)
        Next
        ' File.Delete does nothing when the file is absent, and Main has already created the
        ' folder.
        File.Delete(keepListFile)
        w.saveFileExceptionList(keepListFile)
        StatusBar1.Text = items.Count & " cookies kept out of clean-ups."
    End Sub

    Private Sub scheduleIndexCleanUp(ByVal fileIndexName As String)
        Try
            ' The status changes only when DeleteOnReboot returns True. A False leaves the
            ' previous text, while an exception is logged and reported.
            If New clsWiper().DeleteOnReboot(fileIndexName) Then StatusBar1.Text = fileIndexName & " will be deleted at the next start of Windows."
        Catch ex As Exception
            SamHistoryWiper.logDebug.WriteLine("scheduleIndexCleanUp: " & ex.ToString)
            StatusBar1.Text = "Unable to schedule the clean up of " & fileIndexName
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all five browser buttons. Each button's Tag is the browser ID that later
    ''' comes back as BrowserID. The button is disabled while its popup is open.
    ''' </summary>
    Private Sub browserButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButIE.Click, ButFirefox.Click, ButChrome.Click, ButOpera.Click, ButSafari.Click
        Dim button As Button = CType(sender, Button)
        Dim ctl As New ctlCleanUpSpecific(CStr(button.Tag), button)
        AddHandler ctl.ItemClicked, AddressOf cleanItemClicked
        Dim popup As New frmPopup(ctl)
        button.Enabled = False
        popup.StartPosition = FormStartPosition.Manual
        ' The popup opens at the button's top-right corner in screen coordinates. For example, a
        ' button at screen (10, 100) that is 80 wide puts it at (90, 100).
        popup.Location = button.PointToScreen(New Point(button.Width, 0))
        popup.Show(Me)
    End Sub

    Private Sub cleanItemClicked(ByVal sender As Object, ByVal htCleanOptions As Hashtable)
        ' Options without EventID are ignored. A missing BrowserID turns into an empty string
        ' through CStr, which cleanArea sends to its Case Else branch.
        If htCleanOptions.ContainsKey("EventID") Then runClean(CStr(htCleanOptions("BrowserID")), CStr(htCleanOptions("EventID")))
    End Sub

    ''' <summary>Runs one area, or all three for CleanAll, while a progress popup shows it.</summary>
    Public Sub runClean(ByVal browserID As String, ByVal eventID As String)
        Dim progress As New ctlProgress
        progress.LabTitle.Text = browserID
        progress.LabStepText.Text = eventID
        Dim popup As New frmPopup
        popup.addCleanControl(progress)
        popup.Show(Me)
        ' The clean runs synchronously on this thread, so Refresh paints the progress popup before
        ' the work blocks the message loop.
        popup.Refresh()
        Try
            ' CleanAll becomes Cache, Cookies and History in that order, and any other eventID
            ' runs as a single area. An exception in one area skips the areas after it, because
            ' the loop sits inside the Try.
            For Each area As String In If(eventID = "CleanAll", {"Cache", "Cookies", "History"}, {eventID})
                cleanArea(browserID, area)
            Next
        Catch ex As Exception
            SamHistoryWiper.logDebug.WriteLine("runClean " & browserID & " " & eventID & ": " & ex.ToString)
            StatusBar1.Text = browserID & " " & eventID & " clean up failed: " & ex.Message
        Finally
            ' The progress popup is closed whether the clean succeeded or failed.
            progress.setClose()
        End Try
    End Sub

    ''' <summary>A cleaner with the debug log, the keep list and this window as its receiver.</summary>
    Private Function newWiper(ByVal w As clsWiperBase) As clsWiperBase
        ' The same object comes back configured, so callers assign it to their own subclass
        ' variable. The keep list is reloaded from disk on each call, and this window receives the
        ' cleaner's messages.
        w.setLog(SamHistoryWiper.logDebug)
        w.loadFileExceptionList(keepListFile)
        w.setMessageReceiver(Me)
        Return w
    End Function

    Private Sub cleanArea(ByVal browserID As String, ByVal area As String)
        Select Case browserID
            Case "Firefox"
                Dim ff As clsFireFoxWiper = newWiper(New clsFireFoxWiper)
                Select Case area
                    Case "Cache" : ff.clearCache()
                    Case "Cookies" : ff.deleteCookies()
                    Case "History"
                        ff.clearHistory(True)
                        ff.clearSessionStore()
                End Select
            Case "Chrome"
                Dim chrome As ClsChrome = newWiper(New ClsChrome)
                Select Case area
                    Case "Cache" : chrome.clearCache()
                    Case "Cookies" : chrome.deleteCookies()
                    Case "History" : chrome.clearHistory()
                End Select
            Case "Opera"
                ' Opera bypasses newWiper. It gets the log through its constructor, uses no keep
                ' list, and reports through its own events, whose size and message arguments are
                ' ignored.
                Dim opera As New ClsOperaBrowser(SamHistoryWiper.logDebug)
                AddHandler opera.fileCleanedSuccessfully, Sub(f, size) StatusBar1.Text = f & " cleaned."
                AddHandler opera.fileCleanError, Sub(f, msg) StatusBar1.Text = f & " could not be cleaned."
                Select Case area
                    Case "Cache" : opera.cleanCache()
                    Case "Cookies" : opera.deleteCookies()
                    Case "History"
                        opera.cleanGlobalHistory()
                        opera.cleanUserHistory()
                        opera.cleanSavedSessionHistory()
                End Select
            Case "Safari"
                Dim safari As alsarix.ClsSafariBrowser = newWiper(New alsarix.ClsSafariBrowser)
                Select Case area
                    Case "Cache" : safari.clearCache()
                    Case "Cookies" : safari.deleteCookies()
                    Case "History"
                        safari.clearHistory()
                        safari.clearSessionStore()
                End Select
            Case Else
                Dim ie As clsWiper = newWiper(New clsWiper)
                Select Case area
                    Case "Cache" : ie.clearCache()
                    ' Cookies here are the .txt files in the user's Cookies special folder.
                    Case "Cookies" : ie.cleanDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Cookies), "*.txt")
                    Case "History" : ie.clearHistory()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Each receiver method overwrites the status line, so only the latest message stays visible.
    ''' </summary>
    Public Sub setEventStatus(ByVal sender As Object, ByVal status As Object) Implements iCleanUpMessageReceiver.setEventStatus
        StatusBar1.Text = CStr(status)
    End Sub

    Public Sub LogErrorWhileCleanUp(ByVal sender As Object, ByVal message As iCleanUpMessageReceiver.StructCleanMessage) Implements iCleanUpMessageReceiver.LogErrorWhileCleanUp
        ' Errors are shown as "id: message".
        StatusBar1.Text = message.id & ": " & message.message
    End Sub

    Public Sub LogSuccessCleanup(ByVal sender As Object, ByVal message As iCleanUpMessageReceiver.StructCleanMessage) Implements iCleanUpMessageReceiver.LogSuccessCleanup
        StatusBar1.Text = message.message
    End Sub
End Class
