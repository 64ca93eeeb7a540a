' Detects a Chrome install and deletes its per-user browsing data: cache and temp folders,
' history, session, visited-link and thumbnail files, and cookies. All paths are fixed at
' construction, relative to LocalApplicationData. The actual removal, directory cleaning and
' sizing go through the inherited deleteFile, cleanDirectory and getDirSize helpers. isRunning and
' getProcess scan the live process list for a process named processName.
#Region "Imports"

Imports System.IO

Imports com.alsarix.toolbox.samToolBox

Imports alsarix.CleanUpLibrary

#End Region 'Imports

Namespace CleanUpLibrary
    Public Class ClsChrome
        Inherits clsWiperBase

#Region "Inner Vars"

#Region "Classvars"

#End Region 'Classvars

#Region "Privatevars"

        '***Paths to files
        'History - C:\Users\%name%\AppData\Local\Google\Chrome\User Data\Default\History
        'Cache - C:\Users\%name%\AppData\Local\Google\Chrome\User Data\Default\Cache

        Private CacheDir As String = Path.Combine( _
                Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), _
                "Google\Chrome\User Data\Default\Cache")

        ''' <summary>
        ''' Default profile folder; clearHistory and deleteCookies build every file name they remove
        ''' from it.
        ''' </summary>
        Private baseDir As String = Path.Combine( _
                Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), _
                "Google\Chrome\User Data\Default")

        ''' <summary>
        ''' Both constructors set this to "Chrome". ProcessName values have no .exe suffix, so the
        ''' bare name is what gets compared.
        ''' </summary>
        Private processName As String        'name of the process to look for. Used in isrunning function

        ''' <summary>
        ''' Temp folder beside the Default profile, not inside it; clearCache cleans it as a second
        ''' target.
        ''' </summary>
        Private googleTemp As String =
            Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData), _
                         "Google\Chrome\User Data\Temp")
#End Region 'Privatevars

#End Region 'Inner Vars

#Region "Public Methods"

#Region "Constructors"
        Sub New()
            processName = "Chrome"
        End Sub 'New


        Sub New(ByVal keybase As String)

            processName = "Chrome"
        End Sub 'New
#End Region 'Constructors

        ''' <summary>
        ''' Checks the machine-wide Program Files location first, then the per-user
        ''' LocalApplicationData location. Only a hit in the second place is written to logDebug. A
        ''' per-user install with no Program Files copy returns True after that log line.
        ''' </summary>
        Public Overrides Function isAppExist() As Boolean

            Dim browserLoc As String = Path.Combine( _
                Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles), _
                "Google\Chrome\Application\chrome.exe")

            If File.Exists(browserLoc) Then
                Return True
            Else

                browserLoc =
                Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData),
                     "Google\Chrome\Application\chrome.exe")
            End If

            If File.Exists(browserLoc) Then
                If Not IsNothing(logDebug) Then logDebug.WriteLine("Google found at: " & browserLoc)
                Return True
            End If
            Return False
        End Function


        ''' <summary>
        ''' Each folder is cleaned only if present: the cache gets True as cleanDirectory's third
        ''' argument and the Temp folder gets False.
        ''' </summary>
        Public Overrides Sub clearCache()

            If Directory.Exists(Me.CacheDir) Then
                Me.cleanDirectory(Me.CacheDir, "*.*", True)
            End If
            If Directory.Exists(Me.googleTemp) Then
                Me.cleanDirectory(Me.googleTemp, "*.*", False)
            End If
        End Sub 'ClearCache

        ''' <summary>
        ''' Removes the two fixed history names first, then sweeps all History* files, then the
        ''' session, Visited Links and Thumbnails files. Each file is removed through deleteFile
        ''' only when it exists.
        ''' </summary>
        Public Overrides Sub clearHistory()
            Dim histFile As String

            Dim histFile2 As String = Path.Combine(Me.baseDir, "Archived History")
            Dim histFileArr() As String
            histFile = Path.Combine(Me.baseDir, "History")

            Dim sSessionFile1 As String = Path.Combine(baseDir, "Last Session")
            Dim sSession As String
            sSession = Path.Combine(baseDir, "Current Session")

            Dim Visitedlinks As String = Path.Combine(baseDir, "Visited Links")

            If File.Exists(histFile2) Then
                Me.deleteFile(histFile2)
            End If

            If File.Exists(histFile) Then
                Me.deleteFile(histFile)
            End If

            ' This also catches names that only start with History, such as journal files. The
            ' History file removed above shows up again here only if its deletion left it in
            ' place. Without a profile folder there is nothing more to clean.
            If Not Directory.Exists(Me.baseDir) Then Return
            ' The pattern matches any name beginning with History, for example History-journal as
            ' well as History itself.
            histFileArr = Directory.GetFiles(Me.baseDir, "History*")

            If histFileArr.Length > 0 Then
                For Each f As String In histFileArr
                    Me.deleteFile(f)
                Next
            End If

            If File.Exists(sSessionFile1) Then
                Me.deleteFile(sSessionFile1)
            End If

            If File.Exists(sSession) Then
                Me.deleteFile(sSession)
            End If

            If File.Exists(Visitedlinks) Then
                Me.deleteFile(Visitedlinks)
            End If

            ' File.Exists is False for a directory, so a Thumbnails folder is left alone; only a
            ' file of that name is deleted.
            If File.Exists(Path.Combine(baseDir, "Thumbnails")) Then
                Me.deleteFile(Path.Combine(baseDir, "Thumbnails"))
            End If
        End Sub 'ClearHistory




        ''' <summary>
        ''' Not implemented
        ''' </summary>
        ''' <param name="withIndex"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Function getCookies(Optional ByVal withIndex As Boolean = False) As String()
            'not implemented
            Return Nothing
        End Function

        ''' <summary>
        ''' Deletes the Cookies database of the Default profile when present. Neither clearHistory
        ''' nor clearCache does this, so callers invoke it separately.
        ''' </summary>
        Public Sub deleteCookies()
            If File.Exists(Path.Combine(baseDir, "Cookies")) Then
                Me.deleteFile(Path.Combine(baseDir, "Cookies"))
            End If
        End Sub
        Public Overrides Sub clear()

        End Sub 'Clear

        Public Function getCacheSize() As Long
            ' When the cache folder is missing, the function ends without a Return and yields the
            ' Long default of 0.
            If Directory.Exists(Me.CacheDir) Then Return Me.getDirSize(Me.CacheDir)
        End Function

        ''' <summary>
        ''' Stops at the first process whose name equals processName; a match anywhere in the list
        ''' gives True.
        ''' </summary>
        Public Function isRunning() As Boolean      'checks to see if chrome is running
            Dim Process As Process
            Dim P() As Process = Process.GetProcesses()

            isRunning = False

            For Each Process In P
                If Process.ProcessName = Me.processName Then
                    isRunning = True
                    Exit For
                End If
            Next

            P = Nothing

        End Function

        ''' <summary>
        ''' Same scan as isRunning, but returns the first matching Process, or Nothing when none
        ''' matches.
        ''' </summary>
        Public Function getProcess() As Process     'returns the Process object used in isrunning function
            Dim Process As Process
            Dim P() As Process = Process.GetProcesses

            getProcess = Nothing

            For Each Process In P
                If Process.ProcessName = Me.processName Then
                    getProcess = Process
                    Exit For

                End If
            Next
        End Function


#End Region 'Public Methods

#Region "Private Methods"
#End Region 'Private Methods

    End Class 'Chrome
End Namespace
