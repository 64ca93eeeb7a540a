Imports Microsoft.Win32
Imports alsarix
Imports alsarix.CleanUpLibrary

''' <summary>
''' Each test builds its files under its own Sandbox, created with the test class and disposed with
''' it. Registry keys a test writes are removed in that test's own Finally block, since Dispose only
''' releases the sandbox.
''' </summary>
Public Class BrowserTests
    Implements IDisposable

    Private ReadOnly sb As New Sandbox

    ''' <summary>An eraser whose wipe fails as on a file another program holds.</summary>
    Private Class LockedFileEraser
        Implements SureEraser.com.cylemex.Eraser.ISureEraser
        ''' <summary>
        ''' Throws for every file, so a cleaner given this eraser never reaches success for any
        ''' file. The Opera test expects a fileCleanError event for that file and no
        ''' fileCleanedSuccessfully event.
        ''' </summary>
        Public Sub Wipe(ByVal fileName As String, ByVal deleteFolder As Boolean) Implements SureEraser.com.cylemex.Eraser.ISureEraser.Wipe
            Throw New IOException("The file is in use: " & fileName)
        End Sub
        ''' <summary>
        ''' Left empty: the repetition count has no effect when every wipe throws.
        ''' </summary>
        Public Sub setEraserRepetition(ByVal repetition As Integer) Implements SureEraser.com.cylemex.Eraser.ISureEraser.setEraserRepetition
        End Sub
    End Class

    Public Sub Dispose() Implements IDisposable.Dispose
        sb.Dispose()
    End Sub

    ''' <summary>A Firefox profile named by profiles.ini, laid out as the wiper joins its paths.</summary>
    Private Function FirefoxProfile() As String
        Dim userDir = sb.AppData & "\Mozilla\FireFox"
        Directory.CreateDirectory(userDir)
        ' profiles.ini uses LF line endings and a relative Path with a forward slash. The tests
        ' expect the wiper to resolve it to userDir\Profiles\ab.default, so its cache directory
        ' compares equal to the returned path & "\Cache".
        File.WriteAllText(userDir & "\profiles.ini", "[General]" & vbLf & "StartWithLastProfile=1" & vbLf & "[Profile0]" & vbLf & "Name=default" & vbLf & "Path=Profiles/ab.default" & vbLf)
        Dim profile = userDir & "\Profiles\ab.default"
        Directory.CreateDirectory(profile)
        Return profile
    End Function

    Private Function Firefox() As clsFireFoxWiper
        ' Each call gives a new wiper that logs to the sandbox log. The history test calls this
        ' twice, so its second check runs on a wiper that has not cleared anything yet.
        Dim ff As New clsFireFoxWiper
        ff.setLog(sb.Log)
        Return ff
    End Function

    Private Shared Sub MakeCookies(ByVal db As String)
        ' Two rows inserted in id order. The listing test expects the names back in that order,
        ' sid then pref, with the first row's host .site.example.
        RunSql(db, "CREATE TABLE moz_cookies (id INTEGER PRIMARY KEY, name TEXT, value TEXT, host TEXT)",
               "INSERT INTO moz_cookies VALUES (1, 'sid', 'abc', '.site.example')",
               "INSERT INTO moz_cookies VALUES (2, 'pref', 'x', '.other.example')")
    End Sub

    <Fact>
    Public Sub FirefoxProfileAndCacheAreFoundAndCleaned()
        Dim profile = FirefoxProfile()
        Dim cached = Sandbox.MakeFile(Path.Combine(profile & "\Cache", "entry1"))
        Dim ff = Firefox()
        ' Checked by exact string equality, so the separator and case of the returned path must
        ' match profile & "\Cache".
        Assert.Equal(profile & "\Cache", ff.getCacheDir())
        ff.clearCache()
        Assert.False(File.Exists(cached))
    End Sub

    <Fact>
    Public Sub FirefoxHistoryIsClearedFromPlacesOrHistoryDat()
        Dim profile = FirefoxProfile()
        Dim places = profile & "\places.sqlite"
        RunSql(places, "CREATE TABLE moz_places (id INTEGER, url TEXT)", "CREATE TABLE moz_historyvisits (id INTEGER)",
               "INSERT INTO moz_places VALUES (1, 'http://site.example/')", "INSERT INTO moz_historyvisits VALUES (1)")
        ' The test expects both tables to be emptied rather than the database file removed,
        ' because it counts zero rows in a file that must still open.
        Firefox().clearHistory()
        Assert.Equal(0L, CountRows(places, "moz_places"))
        Assert.Equal(0L, CountRows(places, "moz_historyvisits"))

        ' With places.sqlite still present but empty, clearHistory(False) is expected to delete a
        ' history.dat in the same profile.
        Dim historyDat = Sandbox.MakeFile(profile & "\history.dat")
        Firefox().clearHistory(False)
        Assert.False(File.Exists(historyDat))
    End Sub

    <Fact>
    Public Sub FirefoxCookiesAreListedDeletedAndPurged()
        Dim db = Path.Combine(FirefoxProfile(), "cookies.sqlite")
        MakeCookies(db)
        Dim ff = Firefox()

        Dim cookies = ff.getFirefoxCookies()
        Assert.Equal({"sid", "pref"}, cookies.Select(Function(c) c.Name).ToArray())
        Assert.Equal(".site.example", cookies(0).Host)

        ' deleteCookies() empties moz_cookies and returns True. deleteCookies(True) removes the
        ' whole file and returns True. A third call, with no cookies.sqlite left, returns False.
        Assert.True(ff.deleteCookies())
        Assert.Equal(0L, CountRows(db, "moz_cookies"))
        Assert.True(ff.deleteCookies(True))
        Assert.False(File.Exists(db))
        Assert.False(ff.deleteCookies())
    End Sub

    <Fact>
    Public Sub FirefoxIsClosedAndWaitedForBeforeItsHistoryIsCleared()
        Const key = "Software\Mozilla\Mozilla Firefox"
        ' A copy of /bin/sleep stands in for the browser. Its file name, ffsleeper, is all that
        ' ties it to the PathToExe value written below.
        Dim exe = Path.Combine(sb.Base, "ffsleeper")
        File.Copy("/bin/sleep", exe)
        Dim ff = Firefox()
        ' With nothing named ffsleeper running yet, no process is found.
        Assert.Null(ff.getFirefoxProcess())
        Dim browser = Process.Start(exe, "30")
        SetValues(Registry.LocalMachine, key & "\1.0\Main", "PathToExe", "C:\Tools\ffsleeper.exe")
        Try
            ff.detectBrowser("firefox")
            ' Message boxes raised inside this block get the Yes answer. The test then requires
            ' the sleeper to have exited by the time clearHistory(True) returns.
            Using boxes As New MessageBoxes With {.Answer = DialogResult.Yes}
                ff.clearHistory(True)
            End Using
            Assert.True(browser.HasExited)
        Finally
            ' Runs even when an assertion fails, so the key and a still-running 30-second sleeper
            ' do not leak into other tests.
            DeleteKey(Registry.LocalMachine, key)
            If Not browser.HasExited Then browser.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub NetscapeFindsItsSltProfile()
        ' The profile lies in a folder ending in .slt under Profiles\Default. locateProfileDir is
        ' expected to return it as built here, and the cache directory is expected at that path &
        ' "\Cache".
        Dim profile = Path.Combine(sb.AppData & "\Mozilla\Profiles\Default", "me.slt")
        Directory.CreateDirectory(profile)
        Dim ns As New clsNetscape
        Assert.Equal(profile, ns.locateProfileDir())
        Assert.Equal(profile & "\Cache", ns.getCacheDir())
    End Sub

    <Fact>
    Public Sub ChromeCacheHistoryAndCookiesAreCleaned()
        Dim profile = Path.Combine(sb.LocalData, "Google\Chrome\User Data\Default")
        Dim cache = Path.Combine(sb.LocalData, "Google\Chrome\User Data\Default\Cache")
        Dim history = {"History", "Archived History", "History-journal", "Current Session", "Last Session", "Visited Links"}.Select(Function(f) Sandbox.MakeFile(Path.Combine(profile, f))).ToArray()
        Dim cookies = Sandbox.MakeFile(Path.Combine(profile, "Cookies"))
        Dim prefs = Sandbox.MakeFile(Path.Combine(profile, "Preferences"))
        ' A 40-byte cache file, so getCacheSize reads 40 before the clean and 0 after it.
        Dim cached = Sandbox.MakeFile(Path.Combine(cache, "data_1"), 40)
        Dim temp = Sandbox.MakeFile(Path.Combine(Path.Combine(sb.LocalData, "Google\Chrome\User Data\Temp"), "t"))
        Dim chrome As New ClsChrome
        chrome.setLog(sb.Log)

        Assert.Equal(40L, chrome.getCacheSize())
        chrome.clearCache()
        chrome.clearHistory()
        chrome.deleteCookies()

        Assert.Equal(0L, chrome.getCacheSize())
        Assert.False(File.Exists(cached) OrElse File.Exists(temp) OrElse File.Exists(cookies))
        Assert.DoesNotContain(history, Function(f) File.Exists(f))
        ' Preferences sits in the same folder as the deleted history and cookie files, and must
        ' survive all three cleans.
        Assert.True(File.Exists(prefs))

        ' With the whole profile folder gone, clearHistory runs again. It has no assertion: the
        ' test passes only if the call does not throw on missing files and folders.
        Directory.Delete(profile, True)
        chrome.clearHistory()
    End Sub

    <Fact>
    Public Sub OperaIsDetectedAndCleanedThroughOpera6Ini()
        Const key = "Software\Opera Software"
        Dim installDir = sb.Drive & "\Program Files\Opera"
        Sandbox.MakeFile(installDir & "\Opera.exe")
        Dim profile = sb.AppData & "\Opera\Opera\Profile"
        Dim cached = Sandbox.MakeFile(Path.Combine(profile, "cache4", "opr00001.tmp"), 25)
        Dim globalHist = Sandbox.MakeFile(Path.Combine(profile, "global.dat"))
        Dim userHist = Sandbox.MakeFile(Path.Combine(profile, "typed.dat"))
        Dim session = Sandbox.MakeFile(Path.Combine(profile, "opera.win"))
        Dim autosave = Sandbox.MakeFile(Path.Combine(profile & "\sessions", "autosave.win"))
        Dim cookies = Sandbox.MakeFile(Path.Combine(profile, "cookies4.dat"))
        File.WriteAllText(profile & "\Opera6.ini", "[User Prefs]" & vbLf & "Windows Storage File=" & session & vbLf &
                          "Global History File=" & globalHist & vbLf & "Direct History File=" & userHist & vbLf)

        ' Built before the registry key exists, so this instance is expected to report Opera as
        ' absent even though Opera.exe is already on disk.
        Assert.False(New ClsOperaBrowser(sb.Log).isappexist())
        ' The install folder is found through the Last Directory3 value. A new instance is then
        ' built, so detection runs after the key is written.
        SetValues(Registry.CurrentUser, key, "Last Directory3", installDir)
        Try
            Dim opera As New ClsOperaBrowser(sb.Log)
            Dim cleaned As New List(Of String)
            AddHandler opera.fileCleanedSuccessfully, Sub(f, size) cleaned.Add(f)
            Assert.True(opera.isappexist())
            ' 25 bytes from the single file in cache4.
            Assert.Equal(25L, opera.getCacheSize())

            opera.cleanCache()
            Assert.True(opera.cleanGlobalHistory())
            Assert.True(opera.cleanUserHistory())
            Assert.True(opera.cleanSavedSessionHistory())
            opera.deleteCookies()

            ' The events must come in this exact order. The saved-session clean reports
            ' autosave.win under sessions before the opera.win that Opera6.ini names as its
            ' Windows Storage File.
            Assert.Equal({cached, globalHist, userHist, autosave, session, cookies}, cleaned)
            Assert.DoesNotContain(cleaned, Function(f) File.Exists(f))
            ' A second run finds none of its session files, so it returns False.
            Assert.False(opera.cleanSavedSessionHistory())

            ' The global history file is made again so the locked eraser has a file to fail on.
            Sandbox.MakeFile(globalHist)
            cleaned.Clear()
            Dim failed As New List(Of String)
            AddHandler opera.fileCleanError, Sub(f, msg) failed.Add(f)
            opera.setEraser(New LockedFileEraser)
            ' A failed wipe makes cleanGlobalHistory return False. It raises fileCleanError for
            ' that one file and no success event.
            Assert.False(opera.cleanGlobalHistory())
            Assert.Equal({globalHist}, failed)
            Assert.Empty(cleaned)
        Finally
            DeleteKey(Registry.CurrentUser, key)
        End Try
    End Sub

    <Fact>
    Public Sub SafariHistorySessionAndCacheAreCleaned()
        Dim profile = Path.Combine(sb.AppData, "Apple Computer\Safari")
        Dim hist = Sandbox.MakeFile(Path.Combine(profile, "History.plist"))
        Dim session = Sandbox.MakeFile(Path.Combine(profile, "Lastsession.plist"))
        Dim cached = Sandbox.MakeFile(Path.Combine(Path.Combine(sb.AppData, "Apple Computer\Safari\PubSub\Database"), "db"))
        Dim safari As New ClsSafariBrowser
        safari.setLog(sb.Log)
        ' Reported as present once the Apple Computer\Safari folder under AppData exists; no
        ' registry key is written in this test.
        Assert.True(safari.isAppExist())

        safari.clearHistory()
        safari.clearSessionStore()
        safari.clearCache()
        Assert.False(File.Exists(hist) OrElse File.Exists(session) OrElse File.Exists(cached))
    End Sub

    <Fact>
    Public Sub RealPlayerClearsRecentClipsUpToTheFirstGapAndItsCache()
        Const key = "Software\RealNetworks"
        Dim prefs = key & "\RealPlayer\6.0\Preferences"
        Dim temp = Sandbox.MakeFile(Path.Combine(sb.Drive & "\Real\Temp", "clip.tmp"))
        Dim data = Sandbox.MakeFile(Path.Combine(sb.Drive & "\Real\Data", "sub", "d.bin"))
        ' The "" name sets each subkey's default value, which holds the folder path the cache
        ' clean reads.
        SetValues(Registry.CurrentUser, prefs & "\TempPath_UI", "", Path.GetDirectoryName(temp))
        SetValues(Registry.CurrentUser, prefs & "\DataCachePath", "", sb.Drive & "\Real\Data")
        ' Clips 1, 2 and 4, with no 3. Clear is expected to remove 1 and 2, stop at the missing 3,
        ' and leave 4 in place.
        For Each n In {1, 2, 4}
            SetValues(Registry.CurrentUser, prefs & "\MostRecentClips" & n, "", "clip" & n)
        Next
        Try
            Dim real As New clsWiperRealPlayer
            real.setLog(sb.Log)
            real.clear()
            real.clearCache()
            Using k = Registry.CurrentUser.OpenSubKey(prefs)
                ' Names are lower-cased and sorted so the check depends neither on key-name case
                ' nor on enumeration order. The two path subkeys must stay; only clips before the
                ' gap go.
                Assert.Equal({"datacachepath", "mostrecentclips4", "temppath_ui"}, k.GetSubKeyNames().Select(Function(s) s.ToLower()).OrderBy(Function(s) s).ToArray())
            End Using
            Assert.False(File.Exists(temp) OrElse File.Exists(data))
        Finally
            DeleteKey(Registry.CurrentUser, key)
        End Try
    End Sub
End Class
