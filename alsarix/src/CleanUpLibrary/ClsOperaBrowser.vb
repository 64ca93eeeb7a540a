' Finds an Opera install through the current user's registry and the roaming profile folder when
' constructed. It then reads Opera6.ini for the history, session and download paths and gathers
' the profile's cache folders. The clean methods send every file through deleteFile, which wipes
' it with the optional eraser or deletes it outright. deleteFile raises fileCleanedSuccessfully or
' fileCleanError for each existing file. Detection, the ini read and the cache list happen only in
' New(); the log and eraser are attached afterwards.
Imports System.IO
Imports ConfigLibrary.com.alsarix.library
Imports com.alsarix.toolbox.samToolBox

Namespace CleanUpLibrary
    Public Class ClsOperaBrowser
        ''' <summary>
        ''' Paths read from Opera6.ini by initializeVars; they stay Nothing when Opera is not
        ''' detected.
        ''' </summary>
        Protected Structure operaStruct
            Dim savedSession As String
            Dim globalHistory As String
            Dim userHistory As String
            Dim downloadDir As String
        End Structure

#Region "Inner Vars"
#Region "Classvars"
#End Region 'Classvars
#Region "Privatevars"
#End Region 'Privatevars

        ''' <summary>
        ''' Raised by deleteFile once per existing file, with the byte length read before removal; a
        ''' missing file raises neither event.
        ''' </summary>
        Public Event fileCleanedSuccessfully(ByVal fileName As String, ByVal fileLength As Long)
        Public Event fileCleanError(ByVal fileName As String, ByVal errorMsg As String)

#Region "Protected vars"
        Protected OperaInstallDir As String = "", profileDir As String = ""
        Protected operaDetected As Boolean = False
        Protected log As clsLog = Nothing
        ''' <summary>
        ''' When Nothing, deleteFile falls back to File.Delete; setEraser or the three-argument
        ''' constructor switch it to wiping.
        ''' </summary>
        Protected eraser As SureEraser.com.cylemex.Eraser.ISureEraser
        Protected ReadOnly iconName As String = "opera.icon"
        ''' <summary>
        ''' Full paths of profile subfolders whose names start with "cache", filled by isDetected
        ''' and walked by getCacheSize and cleanCache.
        ''' </summary>
        Protected cacheDir As New ArrayList
        Protected opStruct As New operaStruct
#End Region 'Protected vars
#End Region 'Inner Vars

#Region "Public Methods"
        '*******************************************************************************
        'constructors 
        '*******************************************************************************
        Sub New()
            Me.initializeVars()
            eraser = Nothing
        End Sub
        Sub New(ByVal theLog As clsLog)
            ' Me.New() runs detection before the log is assigned, so nothing logged during
            ' construction reaches theLog.
            Me.New()
            Me.log = theLog
            eraser = Nothing
        End Sub
        Sub New(ByVal theLog As clsLog, ByVal myEraser As SureEraser.com.cylemex.Eraser.ISureEraser)
            Me.New()
            Me.log = theLog
            Me.eraser = myEraser
        End Sub


        Function getIconResourceName() As String
            Return iconName
        End Function
#End Region
#Region "Private Methods"
        ''' <summary>
        ''' Reads Opera6.ini only after a successful detection, since the profile path comes from
        ''' isDetected.
        ''' </summary>
        Private Sub initializeVars()
            If isDetected() Then

                If profileDir <> "" Then    'init opera init file to see where files are
                    Dim ini As New IniReaderWriter(Me.profileDir & "\" & "Opera6.ini")
                    Me.opStruct.savedSession = ini.ReadString("User Prefs", "Windows Storage File", "")
                    Me.opStruct.globalHistory = ini.ReadString("User Prefs", "Global History File", "")
                    Me.opStruct.userHistory = ini.ReadString("User Prefs", "Direct History File", "")
                    Me.opStruct.downloadDir = ini.ReadString("User Prefs", "Download Directory", "")

                End If


            End If


        End Sub
#End Region
#Region "Public Methods"

        Public Function isappexist() As Boolean
            Return Me.isOperaDetected
        End Function

        Public Function isOperaDetected() As Boolean
            Return Me.operaDetected
        End Function
        ''' <summary>
        ''' False when deleteFile reports the file could not be cleaned, or an exception escapes it.
        ''' </summary>
        Public Function cleanGlobalHistory() As Boolean
            Try
                ' deleteFile returns True for a missing file, and File.Exists is False for
                ' Nothing. Absent history, or an undetected install, therefore counts as success
                ' here.
                If Not Me.deleteFile(Me.opStruct.globalHistory) Then Return False
                Return True
            Catch ex As Exception
                If Not IsNothing(Me.log) Then Me.log.WriteLine(ex.ToString)
            End Try
            Return False
        End Function
        Public Function cleanUserHistory() As Boolean
            Try
                If Not Me.deleteFile(Me.opStruct.userHistory) Then Return False
                Return True
            Catch ex As Exception
                If Not IsNothing(Me.log) Then Me.log.WriteLine(ex.ToString)
            End Try
            Return False
        End Function
        ''' <summary>
        ''' True only when Opera.exe exists in the registry's install folder and the roaming Opera
        ''' profile folder exists. Only that case sets operaDetected; the other paths return False.
        ''' </summary>
        Public Function isDetected() As Boolean
            Dim installDirLocated, profileDirLocated As Boolean

            Try
                Dim OperaRegKey As Microsoft.Win32.RegistryKey
                Dim s As String, cacheFolder As String

                ' A missing key makes OpenSubKey return Nothing, so GetValue throws and the Catch
                ' reports Opera as not detected.
                OperaRegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Opera Software")
                s = OperaRegKey.GetValue("Last Directory3", "")
                OperaRegKey.Close()
                If s <> "" Then
                    Me.OperaInstallDir = s
                    s = s & "\Opera.exe"
                    If File.Exists(s) Then    'opera is detected
                        installDirLocated = True
                        Dim appData As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
                        Me.profileDir = appData & "\Opera\Opera\Profile"
                        If Directory.Exists(Me.profileDir) Then
                            profileDirLocated = True
                            Dim f() As String = Directory.GetDirectories(Me.profileDir, "cache*")
                            ' Cleared before refilling so repeated detection does not duplicate
                            ' folders in the list.
                            If cacheDir.Count > 0 Then cacheDir.Clear()
                            For Each cacheFolder In f
                                Me.cacheDir.Add(cacheFolder)
                            Next
                        End If
                    End If
                    If installDirLocated And profileDirLocated Then
                        Me.operaDetected = True
                        Return True
                    End If

                End If
            Catch ex As Exception
                If Not IsNothing(Me.log) Then log.WriteLine(ex.ToString)
                Me.operaDetected = False
            End Try
            Return False
        End Function

        Protected Function getDirSize(ByVal dirname As String, _
                                      ByVal pattern As String, _
                                      Optional ByVal noRecurse As Boolean = False, Optional ByVal exclDir As String = "") As Long
            Dim subdir As String, dirs() As String, f As String, file As IO.FileInfo, files() As String

            Dim size As Long = 0

            If Len(dirname) < 2 Then Return 0           'sanity check
            ' With the default empty exclDir, IndexOf returns 0, which fails the > 0 test, so
            ' nothing is excluded.
            If dirname.IndexOf(exclDir) > 0 Then        'excl dir
                Return 0
            End If


            If Not Directory.Exists(dirname) Then
                Return 0
            End If
            ' When noRecurse is True, dirs stays Nothing and the check below returns after the
            ' top-level files.
            If noRecurse = False Then   'get subdirs
                dirs = Directory.GetDirectories(dirname)
            End If

            files = Directory.GetFiles(dirname, pattern)

            For Each f In files
                file = New FileInfo(f)
                size = size + file.Length
                file = Nothing
            Next

            If IsNothing(dirs) Then Return size

            If dirs.Length > 0 Then
                For Each subdir In dirs
                    ' Recursive calls pass only the pattern, so subfolders always recurse and
                    ' exclDir applies only to the top folder. Files of 100 and 200 bytes plus a
                    ' subfolder holding 50 bytes give 350.
                    size = size + Me.getDirSize(subdir, pattern)
                Next
            End If

            Return size
        End Function

        Public Function getCacheSize() As Long
            Dim size As Long = 0
            Dim cacheDir As String
            ' Any exception ends the loop silently and the sum reached so far is returned.
            Try
                For Each cacheDir In Me.cacheDir
                    size = size + Me.getDirSize(cacheDir, "*.*")
                Next
            Catch ex As Exception

            End Try
            Return size
        End Function

        ''' <summary>
        ''' Only the files directly inside each cache folder are deleted, and subfolders are left
        ''' alone. The inner Try lets the other folders go on when one fails. True once every folder
        ''' was visited; each file's outcome arrives through the events.
        ''' </summary>
        Public Function cleanCache() As Boolean
            Dim cacheDir As String, files() As String, f As String
            Try
                For Each cacheDir In Me.cacheDir
                    Try
                        files = Directory.GetFiles(cacheDir, "*.*")

                        If files.Length > 0 Then
                            For Each f In files
                                Me.deleteFile(f)
                            Next
                        End If
                    Catch caex As Exception
                        If Not IsNothing(Me.log) Then Me.log.WriteLine(caex.ToString)
                    End Try
                Next
                Return True
            Catch ex As Exception
                ' Skipping Return True leaves the function without a Return, so it yields
                ' Boolean's default False.
                If Not IsNothing(Me.log) Then Me.log.WriteLine(ex.ToString)

            End Try


        End Function 'clean cache



        Public Function cleanSavedSessionHistory() As Boolean    'removes the file pointed to by the opStruct
            ' autosave.win is removed when present, but its result is ignored; only the
            ' savedSession path decides the return value.
            If File.Exists(Path.Combine(Me.profileDir & "\sessions", "autosave.win")) Then
                Me.deleteFile(Path.Combine(Me.profileDir & "\sessions", "autosave.win"))
            End If


            If File.Exists((Me.opStruct.savedSession)) Then
                Return Me.deleteFile(Me.opStruct.savedSession)
            Else
                ' Unlike deleteFile, a missing saved-session file is reported as False here.
                Return False
            End If
        End Function

        Protected Function deleteFile(ByVal fName As String) As Boolean
            Dim retVal As Boolean = True
            If File.Exists(fName) Then
                Try
                    Dim attr As FileAttribute
                    attr = File.GetAttributes(fName)
                    ' A read-only file, whatever its other flags, is reset to Normal before removal.
                    If (attr And FileAttribute.ReadOnly) <> 0 Then File.SetAttributes(fName, FileAttributes.Normal)
                    Dim fInfo As New IO.FileInfo(fName)
                    ' Length is read before removal because the file is gone afterwards; the event
                    ' reports this value.
                    Dim flen = fInfo.Length
                    If Not IsNothing(eraser) Then
                        ' A failed wipe is reported as an error by the Catch below.
                        eraser.Wipe(fName, False)

                    Else
                        File.Delete(fName)
                    End If

                    RaiseEvent fileCleanedSuccessfully(fName, flen)
                Catch ex As Exception
                    RaiseEvent fileCleanError(fName, ex.ToString)
                    retVal = False
                End Try

            End If
            ' Stays True when the file does not exist; only an exception inside the Try makes it
            ' False.
            Return retVal
        End Function

        Public Sub deleteCookies()
            ' profileDir must already hold a path from detection. The ? wildcard picks numbered
            ' names such as cookies4.dat.
            Dim files() As String = Directory.GetFiles(profileDir, "cookies?.dat")
            If files.Length > 0 Then
                For Each s As String In files
                    Me.deleteFile(s)
                Next
            End If
        End Sub

        ''' <summary>
        ''' Applies to later deleteFile calls; passing Nothing returns to plain File.Delete.
        ''' </summary>
        Public Sub setEraser(ByVal eR As SureEraser.com.cylemex.Eraser.ISureEraser)
            eraser = eR
        End Sub
#End Region 'Public Methods

#Region "Private Methods"
#End Region 'Private Methods

    End Class
End Namespace
