Imports System.IO
Imports alsarix.CleanUpLibrary

''' <summary>
''' Safari cleaner built on the Firefox wiper. Its profile is the roaming "Apple
''' Computer\Safari" folder.
''' </summary>
Public Class ClsSafariBrowser
    Inherits clsFireFoxWiper

#Region "Inner Vars"

#Region "Classvars"

#End Region 'Classvars

#Region "Privatevars"

#End Region 'Privatevars

    Protected isDetected As Boolean = False

#End Region 'Inner Vars

#Region "Public Methods"

    '***Paths to files
    'History - C:\Users\%name%\AppData\Roaming\Apple Computer\Safari\History.plist
    'Session Store - C:\Users\%name%\AppData\Roaming\Apple Computer\Safari\Lastsession.plist
    'thumbnails: C:\Users\%USERNAME%\AppData\Roaming\Apple Computer\Safari\PubSub\Database


#Region "Constructors"

    Sub New()

        processName = "Safari"
        browserID = "Safari"
        Me.initializeVars()
    End Sub 'New

#End Region 'Constructors

    ''' <summary>
    ''' Detection rests only on the profile folder existing. locateProfileDir must run before
    ''' the check because it sets profileDir.
    ''' </summary>
    Protected Sub initializeVars()
        userBrowserDir = Me.locateProfileDir()

        If Directory.Exists(profileDir) Then
            isDetected = True
        End If
        ' The cache here is the PubSub database folder, listed above as thumbnails.
        cacheDir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
                                "Apple Computer\Safari\PubSub\Database")

    End Sub
    Public Overrides Function locateProfileDir() As String
        profileDir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
                            "Apple Computer\Safari")
        Return profileDir
    End Function

    Public Overrides Function isAppExist() As Boolean
        Return isDetected
    End Function


    ''' <summary>
    ''' All cache work is left to the base class, using the cacheDir set in initializeVars.
    ''' </summary>
    Public Overrides Sub clearCache()
        Call MyBase.clearCache()
        Return
    End Sub 'ClearCache

    Public Overrides Sub clearHistory()
        Call cleanSpecialFile("History.plist")
    End Sub

    Public Overrides Sub clearSessionStore()
        Call cleanSpecialFile("Lastsession.plist")
    End Sub

    ''' <summary>
    ''' cleans the current file in the safari folder. Do not specify the path to the file.
    ''' </summary>
    ''' <param name="f"></param>
    ''' <remarks></remarks>
    Protected Sub cleanSpecialFile(ByVal f As String)
        ' A missing file is skipped, so clearing twice does no harm.
        If File.Exists(Path.Combine(Me.profileDir, f)) Then Call Me.deleteFile(Path.Combine(Me.profileDir, f))
    End Sub

#End Region 'Public Methods

End Class
