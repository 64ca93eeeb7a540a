' Wipers built on clsWiperBase check whether a browser or media player is installed and erase its
' traces: Internet Explorer detection, RealPlayer recent-clip registry entries and cache folders,
' and Firefox history, cookies, session and cache, partly by running SQL against its SQLite files.
' Constructors find paths from the registry, profiles.ini or special folders and store them in
' fields. The clear and clearCache methods then work on those fields, so they skip or fail when
' discovery left a path empty. clsNetscape reuses the Firefox logic with its own profile lookup
' and process name. samItemData holds a string and a long with an optional keyword or object. Most
' failures are caught and written to logDebug rather than raised.
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.IO
Imports Microsoft.Win32

Imports com.alsarix.DB.clsDatabaseManager
Imports System.Data

Namespace CleanUpLibrary
Public Class clsWiper
    Inherits clsWiperBase

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal KeyBase As String)
        MyBase.New(KeyBase)
    End Sub

    ''' <summary>
    ''' Returns True only when findRegValue yields a non-empty "Download Directory" under the
    ''' current user's Internet Explorer key and iexplore.exe exists under Program Files; any
    ''' exception is logged and gives False.
    ''' </summary>
    Public Overrides Function isAppExist() As Boolean
        Try
            Dim RegKey As RegistryKey
            RegKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Internet Explorer")
            Dim tempPath As String

            tempPath = findRegValue("Download Directory", RegKey)
            ' The key is closed before the file check, whatever the value turned out to be.
            If Not IsNothing(RegKey) Then RegKey.Close()
            If tempPath <> "" Then
                Dim fInfo As New FileInfo(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Internet Explorer\iexplore.exe")
                Return fInfo.Exists
            End If
        Catch ex As Exception
            If Not IsNothing(logDebug) Then logDebug.WriteLine(ex.ToString)
        End Try
        Return False
    End Function

End Class


Public Class clsWiperRealPlayer
    Inherits clsWiperBase

    Dim dataCache As String = ""
    Dim tempPath As String = ""
    Dim tmpHistory As String = ""
    Dim downloadDir As String = ""

    Public Sub New()
        MyBase.New()
        initializedVars()
    End Sub

    ''' <summary>
    ''' Fills tempPath and dataCache from two RealPlayer preference subkeys, taking the first
    ''' non-empty value of each. A missing subkey makes OpenSubKey return Nothing, so GetValueNames
    ''' throws; the inner catch logs it and that path stays empty while the other is still tried.
    ''' </summary>
    Protected Sub initializedVars()
        Try
            Dim Key As RegistryKey
            Dim tmp As String = ""
            Dim keyValues() As String
            Key = Nothing
            Try
                Key = Registry.CurrentUser.OpenSubKey("Software\RealNetworks\RealPlayer\6.0\Preferences\TempPath_UI")
                keyValues = Key.GetValueNames
                ' Values are tried in the order GetValueNames returns them, and the loop stops at
                ' the first non-empty one.
                For Each tmp In keyValues
                    tempPath = Key.GetValue(tmp, "")
                    If tempPath <> "" Then Exit For
                Next
                Key.Close()
            Catch ex As Exception
                If Not IsNothing(logDebug) Then logDebug.WriteLine(ex.ToString)
            End Try

            Try
                Key = Registry.CurrentUser.OpenSubKey("Software\RealNetworks\RealPlayer\6.0\Preferences\DataCachePath")
                keyValues = Key.GetValueNames
                For Each tmp In keyValues
                    dataCache = Key.GetValue(tmp, "")
                    If dataCache <> "" Then Exit For
                Next
            Catch ex As Exception
                If Not IsNothing(logDebug) Then logDebug.WriteLine(ex.ToString)
            End Try

            If Not IsNothing(Key) Then keyValues = Key.GetValueNames

            If tempPath <> "" Then
                ' Drops the last six characters of tempPath and appends "\History"; for
                ' "C:\Rp\Temp\" (11 characters) this gives "C:\Rp" & "\History" = "C:\Rp\History".
                ' A tempPath shorter than six characters throws, and the outer catch then skips
                ' the downloadDir assignment.
                tmpHistory = tempPath.Substring(0, tempPath.Length - 6) & "\History"
            End If
            ' The DataCachePath key opened in the second block is closed here rather than inside
            ' that block.
            If Not IsNothing(Key) Then Key.Close()

            Me.downloadDir = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Download"
        Catch ex As Exception
            If Not IsNothing(logDebug) Then logDebug.WriteLine(ex.ToString)
        End Try
    End Sub

    Public Sub New(ByVal keyBase As String)
        MyBase.New(keyBase)
        initializedVars()
    End Sub

    ''' <summary>
    ''' Needs a non-empty "version" value under the machine-wide RealPlayer key and realplay.exe
    ''' under Program Files. A missing key returns Nothing from OpenSubKey, and the resulting
    ''' exception is logged and gives False.
    ''' </summary>
    Public Overrides Function isAppExist() As Boolean
        Try
            Dim RegKey As RegistryKey

            RegKey = Registry.LocalMachine.OpenSubKey("Software\RealNetworks\RealPlayer")
            Dim tempVersion As String = RegKey.GetValue("version", "")
            RegKey.Close()
            If tempVersion <> "" Then
                Dim fInfo As New FileInfo(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Real\RealPlayer\realplay.exe")
                Return fInfo.Exists
            End If
        Catch ex As Exception
            If Not IsNothing(logDebug) Then logDebug.WriteLine(ex.ToString)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Always returns Nothing, so callers must handle a Nothing list for this wiper.
    ''' </summary>
    Public Overrides Function getList() As String()
        Return Nothing
    End Function

    ''' <summary>
    ''' Deletes MostRecentClips1, MostRecentClips2 and so on in order until a deletion fails.
    ''' DeleteSubKey with True throws on a missing key, so the first gap ends the sweep: with 1, 2
    ''' and 4 present, 1 and 2 go, 3 throws, and 4 remains. The key is opened writable because
    ''' deletion needs it.
    ''' </summary>
    Public Overrides Sub clear()
        Dim i As Integer
        Dim mstring As String
        Dim RegKey As RegistryKey

        Try
            RegKey = Registry.CurrentUser.OpenSubKey("Software\RealNetworks\RealPlayer\6.0\Preferences", True)
            i = 0

            Dim done As Boolean = True

            logDebug.WriteLine("in RealOneClear.... " & RegKey.ToString)

            Do While done
                i = i + 1
                ' Str puts a leading space before positive numbers, so Trim is needed to build
                ' "MostRecentClips1" rather than "MostRecentClips 1".
                mstring = "MostRecentClips" & Trim(Str(i))

                Try

                    logDebug.WriteLine("About to delete " & mstring)
                    RegKey.DeleteSubKey(mstring, True)

                    logDebug.WriteLine(" successfully deleted " & mstring)
                Catch Exc As Exception

                    logDebug.WriteLine("In Real clear(( deleting: " & mstring & " " & Exc.ToString)
                    done = False

                End Try
            Loop
            RegKey.Close()

        Catch Exc As Exception

            logDebug.WriteLine("in realOne_clear() exception: " & Exc.ToString)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Each directory is cleaned only when discovery found a value for it in the registry.
    ''' </summary>
    Public Overrides Sub clearCache()
        If tempPath <> "" Then
            cleanDirectory(tempPath, "*.*", False)
        End If
        If dataCache <> "" Then
            cleanDirectory(dataCache, "*.*", False)
        End If
    End Sub


End Class


''' <summary>
''' Holds one row of data: a string, a long, and optionally a keyword or an arbitrary object.
''' </summary>
Public Class samItemData
    Private obj As Object = Nothing
    Private sData As String
    Private sKeyWord As String
    Private lValue As Long

    Public Sub New()
        MyBase.New()
        sKeyWord = ""
        sData = ""
        lValue = 0
    End Sub

    ''' <summary>
    ''' Unlike the parameterless constructor, this one and the object constructor leave sKeyWord as
    ''' Nothing rather than "".
    ''' </summary>
    Public Sub New(ByVal stringData As String, ByVal value As Long)
        MyBase.New()
        sData = stringData
        lValue = value
    End Sub

    Public Sub New(ByVal keyword As String, ByVal stringData As String)
        Me.sKeyWord = keyword
        Me.sData = stringData
        lValue = 0
    End Sub

    Public Sub New(ByVal keyword As String, ByVal stringData As String, ByVal value As Long)
        Me.sKeyWord = keyword
        Me.sData = stringData
        lValue = value
    End Sub

    Public Sub New(ByVal obj As Object, ByVal stringData As String, ByVal value As Long)
        Me.obj = obj
        Me.sData = stringData
        lValue = value

    End Sub

    Public Property StData() As String
        Get
            Return sData
        End Get
        Set(ByVal Value As String)
            sData = Value
        End Set
    End Property

    Public Property longValue() As Long
        Get
            Return lValue
        End Get
        Set(ByVal Value As Long)
            lValue = Value
        End Set
    End Property

    Public Property theObject() As Object
        Get
            Return obj
        End Get
        Set(ByVal value As Object)
            obj = value
        End Set
    End Property

    Public ReadOnly Property theKeyWord() As String
        Get
            Return sKeyWord
        End Get
    End Property

    ''' <summary>
    ''' When an object is attached, its type name is shown instead of the string, so sData may only
    ''' be Nothing when obj is set.
    ''' </summary>
    Public Overrides Function ToString() As String
        If obj IsNot Nothing Then
            Return obj.GetType.ToString
        End If
        Return sData.ToString
    End Function
End Class

''' <summary>
''' The constructor order matters: userBrowserDir must be set before locateProfileDir reads
''' profiles.ini under it, and profileDir before confirmCacheDir, whose last fallback is built from
''' profileDir.
''' </summary>
Public Class clsFireFoxWiper
    Inherits clsWiperBase

    Protected userBrowserDir As String
    Protected profileDir As String
    Protected cacheDir As String
    Protected browserID As String
    ''' <summary>
    ''' Compared with Process.ProcessName, which carries no ".exe" extension; detectBrowser may
    ''' overwrite it.
    ''' </summary>
    Protected processName As String = "firefox"
    Protected sessionStore As String = "sessionstore.js"

    Protected sqlStList As List(Of String) 'sql string collection used by clearHistory function

    Public Sub New()
        MyBase.New()
        browserID = "firefox"
        userBrowserDir = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Mozilla\FireFox"
        profileDir = locateProfileDir()
        cacheDir = confirmCacheDir(profileDir & "\Cache")
        baseKey = "Software\Mozilla\Mozilla Firefox"
        initializeSQLStrings()
    End Sub

    ''' <summary>
    ''' Overridable so a subclass can replace the statements; sqlDeleteHistory runs them in list
    ''' order.
    ''' </summary>
    Protected Overridable Sub initializeSQLStrings()
        sqlStList = New List(Of String)
        sqlStList.Add("DELETE From moz_places")
        sqlStList.Add("DELETE From moz_historyvisits")
    End Sub

    ''' <summary>
    ''' Returns -999 when the database cannot be opened or every statement throws; otherwise it
    ''' returns the count from the last statement that succeeded. Each statement has its own catch,
    ''' so one failure does not stop the next, and each success is logged separately.
    ''' </summary>
    Protected Function sqlDeleteHistory(ByVal dbPath As String) As Integer
        Dim db As ClsDatabaseManager
        db = New ClsSQLLiteDB
        logDebug.WriteLine("in sqlDeleteHistory, opening database " & dbPath)
        Dim num As Integer = -999
        Try

            db.setDataSource(dbPath)
            db.Open()

            If Not IsNothing(sqlStList) Then
                For Each st As String In sqlStList
                    Try
                        num = db.deleteSQL(st, Nothing)
                        Me.LogSuccess(Me, "Firefox 3.x History Cleanup", "Firefox 3.x History Cleanup Successful " & Now.ToLongDateString & ", " & Now.ToShortTimeString)
                    Catch ex As Exception
                    End Try
                Next
            End If

            db.Close()
        Catch ex As Exception
            logDebug.WriteLine("sqlDeleteHistory: " & ex.ToString)
            Me.logError(Me, "Firefox 3.x History Cleanup Failed", "History Cleanup failed, please closed Firefox and try again. " & Now.ToLongDateString & ", " & Now.ToShortTimeString, Nothing)
        End Try

        Return num
    End Function

    ''' <summary>
    ''' Removes sessionstore.js from the profile directory when it exists; errors are only logged.
    ''' </summary>
    Public Overridable Sub clearSessionStore()
        Try
            If File.Exists(Path.Combine(profileDir, sessionStore)) Then
                deleteFile(Path.Combine(profileDir, sessionStore))
            End If
        Catch ex As Exception
            logDebug.WriteLine(ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Tries the given path first, then the same path with "\Application Data" moved under "\Local
    ''' Settings". If neither exists, it returns profileDir with "Roaming" changed to "Local" plus
    ''' "\Cache", without checking that this exists. For example, a missing
    ''' "...\AppData\Roaming\Mozilla\FireFox\Profiles\x.default\Cache" becomes
    ''' "...\AppData\Local\Mozilla\FireFox\Profiles\x.default\Cache".
    ''' </summary>
    Public Function confirmCacheDir(ByVal cache As String) As String
        Try
            If Directory.Exists(cache) Then Return cache
            cache = cache.Replace("\Application Data", "\Local Settings\Application Data")
            If Directory.Exists(cache) Then Return cache
            cache = profileDir.Replace("Roaming", "Local") & "\Cache"
        Catch ex As Exception

        End Try
        Return cache
    End Function

    Public Function getCacheDir() As String
        Return cacheDir
    End Function

    ''' <summary>
    ''' Uses only the first line in profiles.ini that starts with "Path" and takes the text after
    ''' its first "=". It turns slashes into backslashes and treats the result as relative to
    ''' userBrowserDir, so "Path=Profiles/x.default" becomes userBrowserDir &amp;
    ''' "\Profiles\x.default". Returns "" when the folder, the file or such a line is missing.
    ''' </summary>
    Public Overridable Function locateProfileDir() As String
        Dim fName As String = userBrowserDir & "\profiles.ini"
        Dim lineIn As String

        locateProfileDir = ""
        If Directory.Exists(userBrowserDir) AndAlso File.Exists(fName) Then
            Dim oReader As StreamReader = New StreamReader(File.OpenRead(fName))

            Do While oReader.Peek() > 0
                lineIn = oReader.ReadLine()

                If lineIn.StartsWith("Path") Then
                    locateProfileDir = lineIn.Substring(lineIn.IndexOf("=") + 1)
                    Exit Do
                End If
            Loop
            oReader.Close()
        End If
        If locateProfileDir <> "" Then
            locateProfileDir = Replace(locateProfileDir, "/", "\")
            locateProfileDir = userBrowserDir & "\" & locateProfileDir
        End If

    End Function

    Public Overrides Function isAppExist() As Boolean
        Return isFirefoxDetected()
    End Function

    ''' <summary>
    ''' Uses the machine-wide PathToExe value when findRegValue returns one; otherwise it falls back
    ''' to firefox.exe in the default Program Files folder. In both cases only the file's existence
    ''' is checked.
    ''' </summary>
    Public Function isFirefoxDetected() As Boolean
        Dim RegKey As RegistryKey
        Dim idir As String

        RegKey = Registry.LocalMachine.OpenSubKey("Software\Mozilla\Mozilla FireFox")
        idir = findRegValue("PathToExe", RegKey)
        If Not IsNothing(RegKey) Then RegKey.Close()
        If idir = "" Then
            idir = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Mozilla Firefox"
            Return File.Exists(idir & "\firefox.exe")
        End If
        Return File.Exists(idir)
    End Function

    ''' <summary>
    ''' Nothing happens when the cache folder is absent, and exceptions from cleaning are swallowed.
    ''' </summary>
    Public Overrides Sub clearCache()
        Try
            If Directory.Exists(cacheDir) Then
                cleanDirectory(cacheDir)
                Return
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Uses a case-sensitive, exact comparison against processName, so the result depends on that
    ''' field's current value.
    ''' </summary>
    Public Function isFireFoxRunning() As Boolean
        Dim p As Process
        Dim processes As Process()

        processes = Process.GetProcesses()
        isFireFoxRunning = False
        For Each p In processes
            If p.ProcessName = processName Then
                isFireFoxRunning = True
                Exit For
            End If
        Next
        processes = Nothing
    End Function

    ''' <summary>
    ''' Reads PathToExe under baseKey and, as a side effect, sets processName to the executable's
    ''' file name without ".exe". For example, "C:\Apps\netscp.exe" gives "netscp", which the
    ''' running-process checks then use. Returns False when the key or value is missing.
    ''' </summary>
    Public Function detectBrowser(ByVal id As String) As Boolean
        Try
            Dim RegKey As RegistryKey
            Dim idir As String

            RegKey = Registry.LocalMachine.OpenSubKey(baseKey, False)
            If IsNothing(RegKey) Then Return False

            idir = findRegValue("PathToExe", RegKey)
            If idir <> "" Then
                RegKey.Close()
                processName = idir.Substring(idir.LastIndexOf("\") + 1)
                processName = Left(processName, processName.IndexOf(".exe"))
                Return File.Exists(idir)
            Else
                RegKey.Close()
                Return False
            End If
        Catch ex As Exception

        End Try
        Return False
    End Function

    ''' <summary>
    ''' Returns the first process whose name matches processName, or Nothing when none does.
    ''' </summary>
    Public Function getFirefoxProcess() As Process
        Dim p As Process
        Dim processes As Process()

        processes = Process.GetProcesses()
        getFirefoxProcess = Nothing
        For Each p In processes
            If p.ProcessName = processName Then
                Return p
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The older history.dat file is deleted outright. Otherwise places.sqlite is kept and only its
    ''' rows are deleted, with -999 from sqlDeleteHistory meaning that part failed.
    ''' </summary>
    Public Overrides Sub clearHistory()
        Dim fName As String = profileDir
        Try
            If File.Exists(profileDir & "\history.dat") Then
                fName = profileDir & "\history.dat"
                deleteFile(fName)
            ElseIf File.Exists(profileDir & "\places.sqlite") Then
                'version 3 of Firefox uses sqlite database instead of history.dat flat file
                fName = profileDir & "\places.sqlite"
                If sqlDeleteHistory(fName) = -999 Then
                    logDebug.WriteLine("Erasing firefox 3.x history failed...")
                Else
                    logDebug.WriteLine("Firefox history file to clear ..." & fName)
                End If

            End If
        Catch ex As Exception
            logDebug.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' With mustAsk False, or when no matching process runs, history is cleared at once. Otherwise
    ''' the user chooses between killing the first matching process and then clearing, or leaving
    ''' history untouched. The Return stops clearHistory from running a second time after the
    ''' prompt.
    ''' </summary>
    Public Overloads Sub clearHistory(ByVal mustAsk As Boolean)
        Dim msg As String

        If mustAsk AndAlso isFireFoxRunning() Then
            msg = "At least one copy of " & browserID & " is running " & vbNewLine
            msg = msg & "The History file may be in use and can not be deleted while " & browserID & " is opened" & vbNewLine
            msg = msg & "May I close " & browserID & " so I can clean Its History as you requested?"

            If MsgBox(msg, MsgBoxStyle.YesNo, "File in use " & browserID & " is running") = MsgBoxResult.Yes Then
                ' Killed and waited for, so the history file is no longer held when it is cleared.
                With getFirefoxProcess()
                    .Kill()
                    .WaitForExit()
                End With
                clearHistory()
            Else
                MsgBox("FireFox History not erased, please close Firefox and try again.", MsgBoxStyle.Exclamation, "Firefox History")
            End If
            Return
        End If
        clearHistory()
    End Sub

    ''' <summary>
    ''' cookies.txt takes precedence and is deleted whole. Otherwise cookies.sqlite is either
    ''' deleted as a file (purgeFile True), with any exception passed to the caller, or emptied row
    ''' by row. Returns True only on success and False when neither file exists.
    ''' </summary>
    Public Overridable Function deleteCookies(Optional ByVal purgeFile As Boolean = False) As Boolean
        If File.Exists(Path.Combine(profileDir, "cookies.txt")) Then
            Try
                deleteFile(Path.Combine(profileDir, "cookies.txt"))
                Return True
            Catch ex As Exception
                Return False
            End Try
        ElseIf File.Exists(Path.Combine(profileDir, "cookies.sqlite")) Then

            If purgeFile Then
                deleteFile(Path.Combine(profileDir, "cookies.sqlite"))
                Return True
            ElseIf SQLDeleteCookies(Path.Combine(profileDir, "cookies.sqlite")) <> -999 Then
                Return True
            End If

        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns the deleted row count, or -999 when the DELETE throws. Failures while opening the
    ''' database are not caught here and reach the caller.
    ''' </summary>
    Protected Function SQLDeleteCookies(ByVal dbPath As String) As Integer
        Dim db As ClsDatabaseManager
        db = New ClsSQLLiteDB
        logDebug.WriteLine("in sqlDeleteCookies, opening database " & dbPath)
        db.setDataSource(dbPath)
        db.Open()

        logDebug.WriteLine("in sqlDeleteCookies, Database opened...")

        Dim st As String = "DELETE From moz_cookies;"
        Dim num As Integer = 0
        Try
            num = db.deleteSQL(st, Nothing)
            logDebug.WriteLine("delete from moz_cookies returned: " & num)
        Catch ex As Exception
            num = -999
            logDebug.WriteLine("in sqlDeleteCookies " & st)
            logDebug.WriteLine(ex.ToString)
        End Try
        db.Close()
        Return num
    End Function

    ''' <summary>
    ''' Returns Nothing when cookies.sqlite is missing or no reader could be obtained; otherwise it
    ''' returns a list, which may be empty. Columns 0 to 3 are read by position as ID, Name, value
    ''' and Host, so they depend on the column order of moz_cookies.
    ''' </summary>
    Public Function getFirefoxCookies() As List(Of CookieItemStruct)
        Dim db As ClsDatabaseManager
        db = New ClsSQLLiteDB
        Dim cookiesdb As String = Path.Combine(profileDir, "cookies.sqlite")
        Dim cookies As List(Of CookieItemStruct) = Nothing
        If File.Exists(cookiesdb) Then
            Try
                db.setDataSource(cookiesdb)
                Dim queryString As String = "Select * from moz_cookies;"
                Dim reader As IDataReader = Nothing
                Try
                    reader = db.getDataReader(queryString)
                    logDebug.WriteLine("Reader has data...")
                Catch ex As Exception
                    logDebug.WriteLine(ex.ToString)
                End Try
                If Not IsNothing(reader) Then
                    Dim item As CookieItemStruct
                    cookies = New List(Of CookieItemStruct)
                    Do While reader.Read
                        item = Nothing
                        item.ID = reader.GetValue(0)
                        item.Name = reader.GetValue(1)
                        item.value = reader.GetValue(2)
                        item.Host = reader.GetValue(3)
                        cookies.Add(item)
                    Loop
                    reader.Close()
                End If

            Catch ex As Exception
            End Try
        End If

        Return cookies
    End Function

End Class

''' <summary>
''' MyBase.New first runs the Firefox discovery, which uses the Firefox locateProfileDir because the
''' version here only shadows it. The constructor then overwrites browserID, baseKey, profileDir,
''' cacheDir and processName, while the Firefox SQL statements are kept.
''' </summary>
Public Class clsNetscape
    Inherits clsFireFoxWiper

    Public Sub New()
        MyBase.New()
        browserID = "netscape"
        baseKey = "Software\Netscape"
        profileDir = locateProfileDir()
        ' Unlike the Firefox constructor, the cache path is not passed through confirmCacheDir.
        cacheDir = profileDir & "\Cache"
        processName = "Netscp"
    End Sub

    Public Overrides Function isAppExist() As Boolean
        Return isNetscapeDetected()
    End Function

    Public Function isNetscapeDetected() As Boolean
        Return detectBrowser("netscape")
    End Function


    ''' <summary>
    ''' Returns the first subdirectory of Mozilla\Profiles\Default whose name ends in ".slt", or ""
    ''' when there is none or listing fails.
    ''' </summary>
    Public Shadows Function locateProfileDir() As String
        Dim userBrowserDir As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Mozilla\Profiles\Default"

        locateProfileDir = ""
        Try
            If Directory.Exists(userBrowserDir) Then

                Dim dirs As String() = Directory.GetDirectories(userBrowserDir)
                For Each dInfo As String In dirs
                    If dInfo.EndsWith(".slt") Then
                        Return dInfo
                    End If
                Next
            End If
        Catch ex As Exception
            locateProfileDir = ""
        End Try
    End Function

    ''' <summary>
    ''' Has the same exact, case-sensitive match on processName as isFireFoxRunning.
    ''' </summary>
    Public Function isNetscapeIsRunning() As Boolean
        Dim p As Process
        Dim processes As Process()

        processes = Process.GetProcesses()
        isNetscapeIsRunning = False
        For Each p In processes
            If p.ProcessName = processName Then
                isNetscapeIsRunning = True
                Exit For
            End If
        Next
        processes = Nothing
    End Function

    Public Function getNetscapeProcess() As Process
        Return getFirefoxProcess()
    End Function

    ''' <summary>
    ''' Because this shadows rather than overrides, a call through a clsWiperBase or clsFireFoxWiper
    ''' reference runs the Firefox clearCache instead.
    ''' </summary>
    Public Shadows Function clearCache() As Boolean
        Return MyBase.cleanDirectory(cacheDir)
    End Function


    Public Shadows Sub clearHistory()
        MyBase.clearHistory()
    End Sub

    ''' <summary>
    ''' Uses "NetScp.exe" only when processName is empty; the constructor sets "Netscp", so this
    ''' applies only after the field was cleared.
    ''' </summary>
    Public Shadows Sub clearHistory(ByVal mustAsk As Boolean)
        If MyBase.processName = "" Then
            MyBase.processName = "NetScp.exe"
        End If

        MyBase.clearHistory(mustAsk)
    End Sub

    ''' <summary>
    ''' Always empties the cookie rows rather than deleting cookies.sqlite.
    ''' </summary>
    Public Shadows Function deleteCookies() As Boolean
        Return MyBase.deleteCookies(False)
    End Function


End Class
End Namespace
