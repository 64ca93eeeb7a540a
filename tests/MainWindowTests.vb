Imports Microsoft.Win32
Imports SytaVia

''' <summary>The main window joining the panes, the popups and the cleaners.</summary>
Public Class MainWindowTests
    Implements IDisposable

    Private ReadOnly sb As New Sandbox
    Private ReadOnly main As FormMain
    Private ReadOnly profile, cache As String

    ''' <summary>
    ''' The debug log and the Repository folder are set up before FormMain is built and shown. The
    ''' Chrome paths match those ClsChrome cleans in the browser tests.
    ''' </summary>
    Public Sub New()
        SamHistoryWiper.logDebug = sb.Log
        Directory.CreateDirectory(SamHistoryWiper.Repository)
        profile = Path.Combine(sb.LocalData, "Google\Chrome\User Data\Default")
        cache = Path.Combine(sb.LocalData, "Google\Chrome\User Data\Default\Cache")
        main = New FormMain
        main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        main.Dispose()
        DeleteKey(Registry.CurrentUser, SamHistoryWiper.AppRegKey)
        sb.Dispose()
    End Sub

    Private Shared Function OpenPopup() As frmPopup
        ' Returns Nothing when no popup is open, and throws if more than one is.
        Return Application.OpenForms.OfType(Of frmPopup)().SingleOrDefault()
    End Function

    <Fact>
    Public Sub BrowserButtonOpensTheCleanPopupAndRunsTheBrowsersCleaner()
        Dim history = Sandbox.MakeFile(Path.Combine(profile, "History"))
        Dim cookies = Sandbox.MakeFile(Path.Combine(profile, "Cookies"))
        Dim cached = Sandbox.MakeFile(Path.Combine(cache, "data_1"))

        Click(main.ButChrome)
        ' The browser button stays disabled while its popup is open. After Clean All it must be
        ' enabled again, with the popup closed and no "failed" in the status bar.
        Assert.False(main.ButChrome.Enabled)
        Dim ctl = CType(OpenPopup().Controls(0), ctlCleanUpSpecific)
        Click(ctl.ButCleanAll)

        Assert.False(File.Exists(history) OrElse File.Exists(cookies) OrElse File.Exists(cached))
        Assert.True(main.ButChrome.Enabled)
        Assert.Null(OpenPopup())
        Assert.DoesNotContain("failed", main.StatusBar1.Text)
    End Sub

    <Fact>
    Public Sub KeepListSavedInTheCookieManagerIsSkippedByTheNextClean()
        Dim kept = Sandbox.MakeFile(Path.Combine(cache, "kept_entry"))
        Dim other = Sandbox.MakeFile(Path.Combine(cache, "data_2"))

        Click(main.ButCookieManager)
        ' The cookie manager is read from the first control of the split panel's right side.
        Dim cm = CType(main.EzSplitPanelV1.getRightPanel().Controls(0), CookieManager)
        cm.chkSaveCookies.Items.Add(kept)
        ClickToolBar(cm.ToolBar1, cm.TbSave)
        ' After the keep list is posted by TbSave, a Chrome cache clean must delete data_2 but
        ' spare the listed kept_entry.
        main.runClean("Chrome", "Cache")

        Assert.True(File.Exists(kept))
        Assert.False(File.Exists(other))
        Click(main.ButCookieManager)
        ' The panel's control is fetched again after the second click. The saved list must
        ' reappear holding only kept_entry.
        cm = CType(main.EzSplitPanelV1.getRightPanel().Controls(0), CookieManager)
        Assert.Equal({kept}, cm.chkSaveCookies.Items.Cast(Of String).ToArray())
        ClickToolBar(cm.ToolBar1, cm.tbExit)
        Assert.Empty(main.EzSplitPanelV1.getRightPanel().Controls)
    End Sub
End Class
