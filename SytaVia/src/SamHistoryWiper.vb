Imports System.IO
Imports System.ServiceProcess
Imports Microsoft.Win32

''' <summary>
''' The program's main module: its data folder, debug log, licence state and start.
''' </summary>
Public Module SamHistoryWiper
    ''' <summary>The program's data folder under the user's application data.</summary>
    Public ReadOnly Property Repository() As String
        Get
            ' The path is recomputed on each read. Main creates the folder before anything uses
            ' it.
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "SytaVia")
        End Get
    End Property
    ''' <summary>
    ''' This stays Nothing until Main sets it, so the Catch blocks below that log need Main to have
    ''' run first.
    ''' </summary>
    Public logDebug As Global.com.alsarix.toolbox.samToolBox.clsLog
    Public ReadOnly productName As String = "Easy SpaceGuard"
    Public ReadOnly store As String = "http://store.example"
    Public ReadOnly internalVersion As String = "1.0"
    Public tool As New Global.com.alsarix.toolbox.ClsTools

    ''' <summary>True until a serial number or a purchase succeeds in this run.</summary>
    Public TrialMode As Boolean = True
    Public ReadOnly licenseGoodStatus As String = "registered"
    Public ReadOnly AppRegKey As String = "Software\Alsarix LLC\" & productName
    Public serialNumber As String = ""
    Public email As String = ""
    ''' <summary>
    ''' saveMustValidateStatus stores this as the text "True" or "False".
    ''' </summary>
    Public mustValidateSN As Boolean = True

    Public ReadOnly SerialPrefix As String = "ESG"
    Public ReadOnly PublisherKey As String = "publisher-key"
    Public ReadOnly activationID As String = "activation-id"
    Public esellerate As ESELLERATECONTROL365Lib.eSellerClass
    Public ReadOnly eSelleratePatch As String = store & "/patch"

    Public enableSnNotification As Boolean = True
    Public maxSnNotification As Integer = 3
    ''' <summary>
    ''' Used both by the lock-down check and by the wording of getTrialMessage.
    ''' </summary>
    Private Const TrialDays As Integer = 30

    ''' <summary>
    ''' CreateSubKey opens the key under the current user, or creates it when missing. OpenSubKey
    ''' returns Nothing for a missing key, so read-only callers must check the result.
    ''' </summary>
    Public Function getRegistryKey(ByVal keyPath As String, ByVal writable As Boolean) As RegistryKey
        If writable Then Return Registry.CurrentUser.CreateSubKey(keyPath)
        Return Registry.CurrentUser.OpenSubKey(keyPath, False)
    End Function

    Public Sub saveMustValidateStatus()
        Using reg As RegistryKey = getRegistryKey(AppRegKey, True)
            reg.SetValue("mustValidateSN", mustValidateSN.ToString())
        End Using
    End Sub

    Public Sub saveLicense(ByVal serial As String, ByVal firstName As String, ByVal lastName As String)
        Using reg As RegistryKey = getRegistryKey(AppRegKey, True)
            reg.SetValue("SerialNumber", serial)
            reg.SetValue("FirstName", firstName)
            reg.SetValue("LastName", lastName)
        End Using
    End Sub

    Public Function getEssellerate() As ESELLERATECONTROL365Lib.eSellerClass
        Return New ESELLERATECONTROL365Lib.eSellerClass
    End Function

    Public Function validateProtexisSN(ByVal serial As String, ByVal firstName As String, ByVal lastName As String) As Boolean
        Try
            ' Any exception, such as an unreachable service, gives False, the same result as a
            ' rejected serial.
            Return New Protexis.LicenseService().ValidateSerialNumber(serial, firstName, lastName)
        Catch ex As Exception
            logDebug.WriteLine("validateProtexisSN: " & ex.ToString)
            Return False
        End Try
    End Function

    ''' <summary>Opens the patch address so the browser downloads it; True when that started.</summary>
    Public Function downloadApplyEsseleratePatch(ByVal url As String) As Boolean
        Try
            ' Process.Start hands the address to its default handler. True means only that the
            ' launch started, not that the patch was applied.
            Process.Start(url)
            Return True
        Catch ex As Exception
            logDebug.WriteLine("downloadApplyEsseleratePatch: " & ex.ToString)
            Return False
        End Try
    End Function

    ''' <summary>Sends a mail through the vendor's web service; False when it could not.</summary>
    Public Function notifyRemote(ByVal subject As String, ByVal body As String, ByVal mailTo As String, ByVal mailFrom As String) As Boolean
        Try
            Return New SytaVia.com.alsarix.web.Service1().sendMail("samid", mailTo, mailFrom, subject, body)
        Catch ex As Exception
            logDebug.WriteLine("notifyRemote: " & ex.ToString)
            Return False
        End Try
    End Function

    ''' <summary>Runs the store's purchase; 0 means paid, and ends the trial mode.</summary>
    Public Function purchase() As Integer
        ' The purchase object is created on first use and reused by later calls.
        If IsNothing(esellerate) Then esellerate = getEssellerate()
        Dim ret As Integer = esellerate.Purchase(PublisherKey, activationID)
        logDebug.WriteLine("purchase returned " & ret)
        ' Only 0 ends trial mode, and only in memory. Every other code is returned unchanged to
        ' the caller.
        If ret = 0 Then TrialMode = False
        Return ret
    End Function

    Public Sub setControlVisibility(ByVal c As Control, ByVal visible As Boolean)
        ' Calls from another thread, such as the purchase thread, re-enter this method through
        ' Invoke on the control's UI thread. There InvokeRequired is False and Visible is set
        ' directly.
        If c.InvokeRequired Then
            c.Invoke(New Action(Of Control, Boolean)(AddressOf setControlVisibility), c, visible)
        Else
            c.Visible = visible
        End If
    End Sub

    ''' <summary>
    ''' True once the trial period has passed since the first run, whose date is stored on the
    ''' first call.
    ''' </summary>
    Public Function isLockDownStarted() As Boolean
        ' Opening the key writable creates it on a first run, so reg is never Nothing here.
        Using reg As RegistryKey = getRegistryKey(AppRegKey, True)
            Dim firstRun As Date
            ' A missing or malformed value restarts the period from today and stores today in the
            ' exact "yyyy-MM-dd" form.
            If Not Date.TryParseExact(CStr(reg.GetValue("FirstRun", "")), "yyyy-MM-dd", Nothing, Globalization.DateTimeStyles.None, firstRun) Then
                firstRun = Date.Today
                reg.SetValue("FirstRun", firstRun.ToString("yyyy-MM-dd"))
            End If
            ' The comparison is strict. A first run 31 days ago gives 31 > 30, which is True,
            ' while exactly 30 days gives False.
            Return (Date.Today - firstRun).TotalDays > TrialDays
        End Using
    End Function

    Public Function getTrialMessage() As String
        Return "The " & TrialDays & " day evaluation period of " & productName & " has ended." & vbCrLf &
               "This feature is available only in the purchased version." & vbCrLf &
               "Would you like to purchase " & productName & " now?"
    End Function

    Public Function checkService(ByVal name As String) As Boolean
        Try
            For Each s As ServiceController In ServiceController.GetServices()
                ' A service matches on either its service name or its display name, compared
                ' exactly. Errors while listing services are logged, and the result is False.
                If s.ServiceName = name OrElse s.DisplayName = name Then Return True
            Next
        Catch ex As Exception
            logDebug.WriteLine("checkService: " & ex.Message)
        End Try
        Return False
    End Function

    Public Function getRunningProcess(ByVal name As String) As Process
        ' The name is given without ".exe". When several processes share it, the first one found
        ' is returned.
        Dim found() As Process = Process.GetProcessesByName(name)
        If found.Length > 0 Then Return found(0)
        Return Nothing
    End Function

    ''' <summary>The trial splash, its countdown running, until the user or the countdown closes it.</summary>
    Public Sub showSplash()
        Using splash As New formSplash(productName & " is running in evaluation mode." & vbCrLf &
                                       "Purchase a license, or activate the serial number of your order, to keep using all of its features.",
                                       PublisherKey, activationID, "", store)
            ' The countdown timer is started before ShowDialog, so it runs while the splash
            ' blocks. Using disposes the splash once the dialog closes.
            splash.Timer1.Enabled = True
            splash.ShowDialog()
        End Using
    End Sub

    Public Sub Main()
        ' The folder must exist before the debug log file is opened inside it.
        Directory.CreateDirectory(Repository)
        logDebug = New Global.com.alsarix.toolbox.samToolBox.clsLog(Path.Combine(Repository, "debug.log"))
        isLockDownStarted() ' stores the first-run date when there is none yet
        Application.EnableVisualStyles()
        ' TrialMode still holds its initial True here, so the splash appears before the main
        ' window. Application.Run then blocks until FormMain closes.
        If TrialMode Then showSplash()
        Application.Run(New FormMain)
    End Sub
End Module
