Imports System.IO
Imports System.Text
Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' Shows a registration splash form that hides itself after a countdown, sends the user to buy the
''' product, and accepts a serial number with the buyer's first and last name. Activation goes
''' through validateSN in this order: form checks, a local check, the eSeller COM component on
''' 32-bit systems or a web service on 64-bit ones, activation-code handling, and then
''' validateProtexisSN for serials the remote check rejects. An accepted serial is written to the
''' registry, to VB settings and through saveLicense, and it sets the shared TrialMode, serialNumber
''' and mustValidateSN values along with this form's success field. The close buttons hide the form
''' instead of closing it, so callers can still read isSuccess and enRegValue afterwards. Purchases
''' call purchase() on a separate thread.
''' </summary>
Public Class formSplash
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Publisher identifier passed to the eSeller component's ValidateActivation and
    ''' ActivateSerialNumber calls in both validation functions; only the parameterized constructors
    ''' set it.
    ''' </summary>
    Private publisherID As String
    Private eSellerRef As String
    Private preCertificate As String
    Private actID As String
    Private url As String
    ''' <summary>
    ''' Message for the registration panel. formSplash_Load shows the panel only when this holds
    ''' more than 2 characters, and loadMessage uses the text only when register.rtf is absent.
    ''' </summary>
    Private theMsg As String
    Private formSize As Integer
    Private blPanelInitialSize As Integer = 246
    'registration code to store in registry
    Private enregistrement As String = "756F666E667375746A6866736F66"
    ''' <summary>
    ''' Outcome of validation on this form instance, exposed through isSuccess. validateSN also
    ''' returns this field directly on several paths, so its value carries over between calls until
    ''' a branch sets it again.
    ''' </summary>
    Private success As Boolean = False
    Public Event PurchaseCompleted(ByVal f As Form, ByVal result As String)
    ''' <summary>
    ''' Countdown in timer ticks. Starting at 121, the first tick shows 120 and the 121st tick
    ''' reaches 0 and hides the form.
    ''' </summary>
    Private TimeToClose As Integer = 121
    ''' <summary>
    ''' Caption captured at load, so each tick rebuilds the countdown caption from the original text
    ''' instead of appending to the caption it set on the previous tick.
    ''' </summary>
    Private title As String = ""

    ''' <summary>
    ''' Designer constructor. theMsg stays Nothing here, Len returns 0 for it, and so the load
    ''' handler hides the message panel.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Sets the form's background image and stores the message and the identifiers that activation
    ''' uses later.
    ''' </summary>
    Public Sub New(ByVal msg As String, ByVal img As Image, ByVal pubID As String, ByVal ActivationID As String, ByVal ESellerRef As String, _
                   ByVal url As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.BackgroundImage = img
        Me.theMsg = msg
        Me.publisherID = pubID
        Me.actID = ActivationID
        Me.url = url
    End Sub

    ''' <summary>
    ''' Same as the image constructor except that it leaves BackgroundImage alone and also keeps
    ''' ESellerRef.
    ''' </summary>
    Public Sub New(ByVal msg As String, ByVal pubID As String, ByVal ActivationID As String, ByVal ESellerRef As String, _
                   ByVal url As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.theMsg = msg
        Me.eSellerRef = ESellerRef
        Me.publisherID = pubID
        Me.actID = ActivationID
        Me.url = url
    End Sub

    ''' <summary>
    ''' Fills the read-only rich text box. A register.rtf file in the startup folder takes priority
    ''' over the passed text. If that file exists but fails to load, the error is swallowed and the
    ''' box keeps its previous content. The box is made read-only on both outcomes.
    ''' </summary>
    Private Sub loadMessage(ByVal tmsg As String)
        Dim strFileName As String

        Dim currentDir As String = Application.StartupPath
        strFileName = currentDir & "\register.rtf"
        Try
            If (System.IO.File.Exists(strFileName)) Then
                rTxtRegisterMsg.LoadFile(strFileName)
            Else
                rTxtRegisterMsg.Text = tmsg
            End If
        Catch e As Exception

        End Try

        rTxtRegisterMsg.ReadOnly = True

    End Sub

    ''' <summary>
    ''' Decides whether the message panel shows and logs the load. The width and caption are
    ''' recorded outside the Try, so they are still captured if loading the message throws.
    ''' </summary>
    Private Sub formSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Len treats Nothing as 0, so no message, or a message of 2 characters or fewer, hides
            ' the panel. For example "OK" hides it and "Hey" shows it.
            If Len(theMsg) > 2 Then
                loadMessage(theMsg)
                ShBlendPanel1.Visible = True
            Else
                ShBlendPanel1.Visible = False
            End If
            SamHistoryWiper.logDebug.WriteLine("formSplash: loaded...")
        Catch ex As Exception
            SamHistoryWiper.logDebug.WriteLine("in formSplash: " & ex.Message)
        End Try
        formSize = Me.Width - 5
        title = Me.Text
    End Sub

    ''' <summary>
    ''' Gives callers the value name the serial is stored under, so they can read back what
    ''' validation wrote.
    ''' </summary>
    ReadOnly Property enRegKey() As String
        Get
            Return enregistrement
        End Get
    End Property

    ''' <summary>
    ''' Returns whatever is in the serial box at the moment, whether or not it was validated. Read
    ''' it only after isSuccess is True.
    ''' </summary>
    ReadOnly Property enRegValue() As String
        Get
            Return txtSerialNumber.Text
        End Get
    End Property

    ''' <summary>
    ''' True once a validation path on this instance accepted the serial and none has reset it
    ''' since.
    ''' </summary>
    ReadOnly Property isSuccess() As Boolean
        Get
            Return success
        End Get
    End Property

    Private Sub toClose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the store in the default browser. It first tries the BuyURL value from a registry path
    ''' built from ProductName and internalVersion, looked up in HKLM and then in HKCU, and
    ''' otherwise falls back to the SamHistoryWiper.store address.
    ''' </summary>
    Private Sub ButOnlineStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOnlineStore.Click
        Try
            Dim REG_PATH As String
            Dim productUrl As String
            REG_PATH = "Software\Digital River\SoftwarePassport\Alsarix LLC\" & Me.ProductName _
                        & "\" & internalVersion
            productUrl = ""
            Try
                ' OpenSubKey returns Nothing when the key does not exist, so GetValue then throws.
                ' The inner Catch logs that, and control falls through to the default store
                ' address.
                Dim regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(REG_PATH, False)
                productUrl = regKey.GetValue("BuyURL", "")
                ' An empty BuyURL under HKLM triggers the same lookup under HKCU. The HKLM key is
                ' closed before regKey is reused for the HKCU key.
                If (productUrl = "") Then
                    regKey.Close()
                    regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(REG_PATH, False)
                    productUrl = regKey.GetValue("BuyURL", "")
                End If
                ' A URL that was found is announced and opened, and the form is sent behind the
                ' browser. Exit Sub then skips the default store.
                If (productUrl <> "") Then
                    MsgBox("I am about to open a web browser to the Web Store" & vbCrLf & productUrl, MsgBoxStyle.Information)
                    System.Diagnostics.Process.Start(productUrl)
                    Me.SendToBack()
                    Exit Sub
                End If
            Catch ex As Exception
                logDebug.WriteLine(ex.ToString)
            End Try
            ' Reached when neither hive yields a URL or a lookup throws.
            System.Diagnostics.Process.Start(SamHistoryWiper.store)
            Me.SendToBack()
        Catch ex As Exception
            ' Only a failure to start the browser for the default address lands here; the user is
            ' told to type the address by hand.
            Dim msg As String

            SamHistoryWiper.logDebug.WriteLine("in formSplash oneline store: " & ex.ToString)
            msg = "There was an error starting your browser to redirect to our online Store." & vbCrLf
            msg = msg & "Please use your browser and type this URL to go to our main site " & vbCrLf
            msg = msg & "http://store.example"
            msg = msg & "Thank you!"
            MsgBox(msg, MsgBoxStyle.Critical, "Error starting web browser")

        End Try

    End Sub

    ''' <summary>
    ''' Hides rather than closes, so the instance and its properties stay available to whoever
    ''' showed it.
    ''' </summary>
    Private Sub ImgClose_Click() Handles ImgClose.Click
        ' Hide the splash screen
        Me.Visible = False
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Stops the auto-hide countdown and then runs doPurchase on a separate thread named
    ''' "dopurchase", so the purchase flow does not block the form's UI thread. Only a failure to
    ''' create or start that thread is caught here.
    ''' </summary>
    Private Sub butPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButEStore.Click
        ' DO esellerate purchase; doPurchase acts on its result

        Timer1.Enabled = False

        Try
            ' A new Thread is not a background thread by default, so it keeps the process alive
            ' until doPurchase returns.
            Dim myThread = New System.Threading.Thread(AddressOf doPurchase)
            myThread = New System.Threading.Thread(AddressOf doPurchase)

            myThread.Priority = ThreadPriority.Normal
            myThread.Name = "dopurchase"
            myThread.Start()
        Catch ex As Exception
            logDebug.WriteLine(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the message panel's content with the activation group box, docked to fill the
    ''' panel. It also stops the countdown so the form does not hide while the user is typing. Clear
    ''' removes the existing panel controls before grpActivate is added.
    ''' </summary>
    Public Sub ButActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButActivate.Click

        GroupBox1.Visible = False
        Timer1.Enabled = False
        Try
            ShBlendPanel1.Controls.Clear()
            ShBlendPanel1.Controls.Add(grpActivate)
            grpActivate.Visible = True
            grpActivate.Dock = DockStyle.Fill
        Catch ex As Exception
        End Try
        ShBlendPanel1.Update()
    End Sub

    ''' <summary>
    ''' The button is disabled for the whole check and enabled again on both outcomes. On success
    ''' the serial and an encrypted runmode are written to AppRegKey under HKCU, a hashed machine
    ''' name goes into VB settings, and the form hides. Each store has its own Try, so a failure in
    ''' one does not skip the other.
    ''' </summary>
    Private Sub ButOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOK.Click
        Dim appReg As Microsoft.Win32.RegistryKey
        ButOK.Enabled = False
        If validateSN() Then
            ' These shared values are set here as well, so the running program treats itself as
            ' licensed at once even when validateSN accepted the serial through a path that did
            ' not set them, such as validateProtexisSN.
            serialNumber = txtSerialNumber.Text
            TrialMode = False
            success = True
            ' save reg using try catch, as on some system writing in current is forbidden due to security lock down
            ' need also to save the serial number to the volitile key use in the program
            ' necessary in case the program was activated from this dialog...
            Try
                ' CreateSubKey opens the key, or creates it if it is missing. If it throws, the
                ' empty Catch absorbs the error and the settings save below still runs.
                appReg = Registry.CurrentUser.CreateSubKey(AppRegKey)
                If Not IsNothing(appReg) Then
                    appReg.SetValue(enregistrement, txtSerialNumber.Text)
                    ' runmode holds licenseGoodStatus encrypted by tool.EncryptData, stored next
                    ' to the serial.
                    appReg.SetValue("runmode", tool.EncryptData(licenseGoodStatus))
                    appReg.Flush()
                    appReg.Close()
                End If
            Catch ex As Exception

            End Try
            Try
                ' save in the user setting using vb function
                SaveSetting("Easy SpaceGuard", "enregistrement", tool.EncryptData("computer"), Global.com.alsarix.toolbox.ClsTools.GenerateHash(My.Computer.Name))
            Catch ex As Exception

            End Try
            ' hide the dialog
            Me.Hide()
        End If

        ButOK.Enabled = True
    End Sub

    ''' <summary>
    ''' Checks the entered serial, the names and the optional email. When a path accepts the serial,
    ''' it records the license and returns True. Each rejection shows a message box, and most of
    ''' them also call NotifyAboutInvalidSN.
    ''' </summary>
    Public Function validateSN() As Boolean
        Dim fname As String
        Dim lname As String

        fname = TxtFirstName.Text
        lname = TxtLastName.Text
        ' Collects the text shown to the user. The email is added afterwards, so only the
        ' notification sends it.
        Dim b As New StringWriter

        SamHistoryWiper.logDebug.WriteLine("Inside of validateSN()")

        ' The serial needs at least 2 characters; for example "A" is rejected before anything else
        ' is checked.
        If txtSerialNumber.Text.Length < 2 Then
            MsgBox("Please enter valid Serial Number, exactly as seen in your order", MsgBoxStyle.Critical, "Invalid Serial Number")
            Return False
        End If
        ' check the format of the email address
        If Len(txtEmail.Text) > 2 Then
            ' do minimum verif on the email address
            If (txtEmail.Text.IndexOf("@") = -1) Then
                MsgBox("Invalid Email address, please enter a valid Email address.", MsgBoxStyle.Critical, "Invalid Email")
                Return False
            End If
            ' The email is kept in the shared email value only when it has more than 2 characters
            ' and contains "@". A shorter entry such as "ab" skips the check and is not stored.
            email = txtEmail.Text
        End If
        ' make sure below that there is a firstname and lastname
        If Len(fname) < 2 Or Len(lname) < 2 Then
            ' Both names need 2 or more characters: "Al" passes and "A" fails.
            MsgBox("Invalid First name, the first and last name must be the same as the one used during purchasing of the software", MsgBoxStyle.Exclamation)
            TxtFirstName.SelectAll()
            Return False
        End If
        ' local validation
        Dim nVer As New Global.com.alsarix.toolbox.samToolBox.clsNumero
        Dim reg As Microsoft.Win32.RegistryKey
        ' vNS must return the exact string "Valid". This branch writes the serial to VB settings
        ' and to AppRegKey, calls saveLicense and saveMustValidateStatus, and returns True without
        ' any remote call. It sits outside the Try below, so an error here reaches the caller and
        ' not the patch handler.
        If (nVer.vNS(txtSerialNumber.Text, fname, lname) = "Valid") Then
            SaveSetting("Easy SpaceGuard", "enregistrement", enregistrement, txtSerialNumber.Text)
            SaveSetting("Easy SpaceGuard", "enregistrement", "runmode", tool.EncryptData(licenseGoodStatus))
            reg = getRegistryKey(AppRegKey, True)
            reg.SetValue(enregistrement, txtSerialNumber.Text)
            saveLicense(txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
            mustValidateSN = False
            serialNumber = txtSerialNumber.Text
            TrialMode = False
            success = True
            nVer = Nothing
            reg.Close()
            saveMustValidateStatus()
            Return success
        End If

        SamHistoryWiper.logDebug.WriteLine("Invalid Serial Number??? or is it an Esellerate?")

        Dim retval As Integer

        Dim SN As String
        Try
            ' SN holds SerialPrefix for the prefix test that runs once the remote check passes.
            SN = SerialPrefix

            SamHistoryWiper.logDebug.WriteLine("Checking Platform...")
            ' sysTool is created once and reused for the later platform checks in this call.
            Dim sysTool As New Global.com.alsarix.toolbox.SystemManagementTool
            ' The eSeller COM component checks the serial only on 32-bit platforms; on 64-bit the
            ' check goes to the web service instead. In both cases a result greater than 0 means
            ' the serial passed.
            If Not sysTool.isPlatform64bit() Then
                SamHistoryWiper.logDebug.WriteLine("32bit Platform calling eSellerate....")
                Dim eSeller As ESELLERATECONTROL365Lib.eSellerClass = Nothing
                eSeller = New ESELLERATECONTROL365Lib.eSellerClass
                retval = eSeller.ValidateSerialNumber(txtSerialNumber.Text, TxtFirstName.Text & " " & TxtLastName.Text, "", PublisherKey)
            Else
                SamHistoryWiper.logDebug.WriteLine("In 64bit mode, calling webservice for ValidateSerialNumber")
                Dim ws As New SytaVia.com.alsarix.web.Service1
                retval = ws.validateSNES("samid", txtSerialNumber.Text, TxtFirstName.Text & " " & TxtLastName.Text, PublisherKey)
                SamHistoryWiper.logDebug.WriteLine("Web Service ValidateSNES(....) returned result= " & retval)
            End If

            'Validate serial number
            If retval > 0 Then
                ' serial Number is valid, validate activation
                'if the SN is not an esellerate SN , then first call validateActivation, to avoid unauthorized access error
                If SN <> Mid(txtSerialNumber.Text, 1, Len(SerialPrefix)) Then
                    retval = 0
                    Return success
                End If
                ' Both values stay 9999 when the COM calls throw, and that routes to Case 9999
                ' below.
                Dim code As Integer = 9999
                Dim val As Integer = 9999
                Try
                    Dim eSellerAct As ESELLERATECONTROL365Lib.eSellerClass = Nothing
                    eSellerAct = New ESELLERATECONTROL365Lib.eSellerClass
                    val = eSellerAct.ValidateActivation(publisherID, activationID, txtSerialNumber.Text)
                Catch ex As Exception
                    SamHistoryWiper.logDebug.WriteLine("in validateSN, called eSellerate.ValidateActivation(....) " & ex.ToString)
                End Try
                Try
                    ' Activation is attempted only when ValidateActivation returned something
                    ' other than 0 and the platform is 32-bit. Otherwise val is used as the code
                    ' unchanged, so a 0 from ValidateActivation counts as already active.
                    If val <> 0 And Not sysTool.isPlatform64bit() Then
                        SamHistoryWiper.logDebug.WriteLine("ret= " & val & " and 32bit so calling Esellesate to activate Serial Number")
                        Dim eSellerReg As ESELLERATECONTROL365Lib.eSellerClass = Nothing
                        eSellerReg = New ESELLERATECONTROL365Lib.eSellerClass
                        code = eSellerReg.ActivateSerialNumber(publisherID, activationID, txtSerialNumber.Text, 0)
                        '0 is success , -2500 or -1 should be returned
                    Else
                        code = val
                    End If
                Catch ex As Exception
                    SamHistoryWiper.logDebug.WriteLine("in validateSN after call eSelerate.ActivateSerialNumber(...) " & ex.ToString)
                End Try
                ' Codes 0, -2, -1, -2500 and 9999, and any code not listed, leave the Select and
                ' reach the save steps below, which return True. Every listed code from -25001 to
                ' -25009 returns False.
                Select Case code
                    Case 0
                        TrialMode = False
                        serialNumber = txtSerialNumber.Text
                        mustValidateSN = False
                        success = True
                    Case -2, -1, -2500
                        'already activated

                    Case -25001
                        b.WriteLine("The Serial Number you entered is invalid")
                        b.WriteLine("Serial Numbers are case sensitive, and must be entered")
                        b.WriteLine("Exactly as seen in your order receipt")
                        ' The email line is added after the message box, so the user does not see
                        ' it but the notification includes it.
                        MsgBox(b.ToString, MsgBoxStyle.Critical, "Invalid Serial Number")
                        TrialMode = True
                        success = False
                        If (txtEmail.Text <> "") Then
                            b.WriteLine("User's Email: " & txtEmail.Text)
                        End If
                        NotifyAboutInvalidSN(b.ToString(), txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                        Return False
                    Case -25003
                        TrialMode = True
                        success = False
                        b.WriteLine("Sorry, please place another order or contact support")
                        b.WriteLine("This serial Number is in the black list as a stolen Serial Number")
                        MsgBox(b.ToString, MsgBoxStyle.Critical, "Black listed Serial Number")
                        If (txtEmail.Text <> "") Then
                            b.WriteLine("User's Email: " & txtEmail.Text)
                        End If
                        Try
                            NotifyAboutInvalidSN(b.ToString, txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                        Catch ex As Exception

                        End Try
                        Return success
                    Case -25004
                        TrialMode = True
                        success = False
                        b.WriteLine("This Serial Number can not be used, the product was returned")
                        b.WriteLine("Please place another order of " & SamHistoryWiper.productName)
                        b.WriteLine("This serial number can not be used")
                        MsgBox(b.ToString, MsgBoxStyle.Critical, "Product Returned")
                        If (txtEmail.Text <> "") Then
                            b.WriteLine("User's Email: " & txtEmail.Text)
                        End If
                        Try
                            NotifyAboutInvalidSN(b.ToString(), txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                        Catch ex As Exception

                        End Try
                        Return success
                    Case -25005
                        b.WriteLine("Activation Limit for this Serial Number was reached")
                        b.WriteLine("If you want to install " & SamHistoryWiper.productName & " on more than 1 PC")
                        b.WriteLine("You must purchase additional licenses")
                        MsgBox(b.ToString, MsgBoxStyle.Critical, "Activation Limit was met")
                        TrialMode = True
                        success = False
                        Try
                            NotifyAboutInvalidSN(b.ToString(), txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                        Catch ex As Exception

                        End Try
                        Return False
                    Case -25009
                        b.WriteLine("This serial number is associated with another order")
                        b.WriteLine("Please logon to http://www.esellerate.net  and check your order")
                        b.WriteLine("Record and reenter your serial number")
                        b.WriteLine("Or purchase additional copies of " & Application.ProductName)

                        MsgBox(b.ToString, MsgBoxStyle.Critical, "Serial number not from your Order")
                        TrialMode = True
                        success = False
                        Try
                            NotifyAboutInvalidSN(b.ToString(), txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                        Catch ex As Exception

                        End Try
                        Return False

                    Case 9999
                        'if running in 64, esellerate component will not pass validation ie: 9999
                        If (Not sysTool.isPlatform64bit()) Then
                            SamHistoryWiper.logDebug.WriteLine("ValidateSerial number failed with unknown error...")
                            'First/Last Name must match name on credit card
                            Try
                                b.WriteLine("retCode: 9999 ValidateSerial number failed with unknown error...")
                                NotifyAboutInvalidSN(b.ToString(), txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                            Catch ex As Exception

                            End Try
                            mustValidateSN = True
                        Else
                            mustValidateSN = False
                        End If
                End Select
                ' Common save path for every accepted code: the license file, both VB settings
                ' entries, TrialMode and success, and then the serial under AppRegKey.
                saveLicense(txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)

                SaveSetting("Easy SpaceGuard", "enregistrement", enregistrement, txtSerialNumber.Text)
                SaveSetting("Easy SpaceGuard", "enregistrement", "runmode", tool.EncryptData(licenseGoodStatus))
                TrialMode = False
                success = True
                Try
                    Dim appReg As Microsoft.Win32.RegistryKey = Nothing
                    Try
                        ' An UnauthorizedAccessException leaves appReg as Nothing; the registry
                        ' write is then skipped while success stays True.
                        appReg = getRegistryKey(AppRegKey, True)
                    Catch ex As UnauthorizedAccessException
                    End Try
                    If (Not IsNothing(appReg)) Then
                        appReg.SetValue(enregistrement, txtSerialNumber.Text)
                        appReg.Close()
                    End If
                Catch ex As Exception
                    SamHistoryWiper.logDebug.WriteLine(ex.ToString)
                End Try
                Return success
            End If

            'at this point esellerate failed to validate SN, so validate against Protexis
            If Not validateProtexisSN(txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text) Then
                ' Reached when the remote check returned 0 or less and validateProtexisSN also
                ' rejects the serial. The message includes the remote return code.
                b.WriteLine("My appologies, I failed to validate your serial number.")
                b.WriteLine("Please verify that you have entered the Serial Number correctly.")
                b.WriteLine("Note, if you are NOT a registered user:")
                b.WriteLine("Our engineers have worked hard to provide you with a quality product.")
                b.WriteLine("Please consider paying for the small license fee, to own a legitimate copy of our software.")
                b.WriteLine("Return code: " & retval)

                MsgBox(b.ToString, MsgBoxStyle.Critical, "Invalid Serial Number")
                If (txtEmail.Text <> "") Then
                    b.WriteLine("User's Email: " & txtEmail.Text)
                End If

                Try
                    NotifyAboutInvalidSN(b.ToString, txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                Catch ex As Exception

                End Try
                retval = 0
                success = False
            Else
                ' A pass from validateProtexisSN clears mustValidateSN and sets success. Unlike
                ' the other accept paths, it saves nothing and leaves TrialMode and serialNumber
                ' unchanged.
                mustValidateSN = False
                success = True
            End If
            Return success
        Catch ex As Exception
            ' Any error from the remote or activation steps that is not handled lands here. The
            ' function then ends without a Return, so it yields False.
            SamHistoryWiper.logDebug.WriteLine(ex.ToString)
            ' A Static local in an instance method keeps one flag per form instance. The patch
            ' download is retried on each failure until it once reports success; after that, later
            ' failures add the support lines instead.
            Static redownload As Boolean = False
            Dim msgF As New System.IO.StringWriter

            msgF.WriteLine("An error occured while attempting to load the E-Store engine")
            msgF.WriteLine("It is possible that the Esselerate ActiveX was not properly")
            msgF.WriteLine("registered on your system. I will attempt to download the patch")
            msgF.WriteLine("When you see the Welcome screen, please click on Next")
            msgF.WriteLine("And apply the patch, then restart " & SamHistoryWiper.productName)
            msgF.WriteLine("Then try again.")
            If (redownload) Then
                msgF.WriteLine("Please email support to help you resove this problem")
                msgF.WriteLine("support@vendor.example")
                msgF.WriteLine("Write the steps so we can attempt to reproduce this problem")

            End If
            Try
                If (Not redownload) Then
                    redownload = downloadApplyEsseleratePatch(eSelleratePatch)
                End If

                ' The message box comes after the download attempt, and then the form is sent
                ' behind other windows.
                MsgBox(msgF.ToString, MsgBoxStyle.Critical, "Problem with Activation")
                Me.SendToBack()
            Catch ex1 As Exception
                SamHistoryWiper.logDebug.WriteLine(ex.ToString)
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Runs the same form checks and local check as validateSN, then validateProtexisSN before the
    ''' remote check, and then the remote check through a shared esellerate object. There is no
    ''' 64-bit branch.
    ''' </summary>
    Public Function validateSNOld() As Boolean
        Dim fname As String
        Dim lname As String

        fname = TxtFirstName.Text
        lname = TxtLastName.Text
        Dim b As New StringWriter

        If txtSerialNumber.Text.Length < 2 Then
            MsgBox("Please enter valid Serial Number, exactly as seen in your order", MsgBoxStyle.Critical, "Invalid Serial Number")
            Return False
        End If
        ' check the format of the email address
        If Len(txtEmail.Text) > 2 Then
            ' do minimum verif on the email address
            If (txtEmail.Text.IndexOf("@") = -1) Then
                MsgBox("Invalid Email address, please enter a valid Email address.", MsgBoxStyle.Critical, "Invalid Email")
                Return False
            End If
            email = txtEmail.Text
        End If
        ' make sure below that there is a firstname and lastname
        If Len(fname) < 2 Or Len(lname) < 2 Then
            MsgBox("Invalid First name, the first and last name must be the same as the one used during purchasing of the software", MsgBoxStyle.Exclamation)
            TxtFirstName.SelectAll()
            Return False
        End If
        ' local validation
        Dim nVer As New Global.com.alsarix.toolbox.samToolBox.clsNumero
        If (nVer.vNS(txtSerialNumber.Text, fname, lname) = "Valid") Then
            SaveSetting("Easy SpaceGuard", "enregistrement", enregistrement, txtSerialNumber.Text)
            ' The two spellings of the application name differ only in letter case. Registry key
            ' names ignore case, so both SaveSetting calls reach the same section.
            SaveSetting("Easy Spaceguard", "enregistrement", "runmode", tool.EncryptData(licenseGoodStatus))
            Dim appReg As Microsoft.Win32.RegistryKey = getRegistryKey(AppRegKey, True)
            appReg.SetValue(enregistrement, txtSerialNumber.Text)
            saveLicense(txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
            mustValidateSN = False
            serialNumber = txtSerialNumber.Text
            TrialMode = False
            success = True
            nVer = Nothing
            appReg.Close()
            saveMustValidateStatus()
            Return success
        End If
        ' check with protexis token
        Dim appReg2 As Microsoft.Win32.RegistryKey
        ' A validateProtexisSN pass here saves everything the local branch saves, except that it
        ' does not call saveMustValidateStatus.
        If (validateProtexisSN(txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)) Then
            SaveSetting("Easy SpaceGuard", "enregistrement", enregistrement, txtSerialNumber.Text)
            SaveSetting("Easy Spaceguard", "enregistrement", "runmode", tool.EncryptData(licenseGoodStatus))
            appReg2 = getRegistryKey(AppRegKey, True)
            appReg2.SetValue(enregistrement, txtSerialNumber.Text)
            saveLicense(txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
            mustValidateSN = False
            serialNumber = txtSerialNumber.Text
            TrialMode = False
            success = True
            nVer = Nothing
            appReg2.Close()
            Return success
        End If

        SamHistoryWiper.logDebug.WriteLine("Invalid Serial Number??? or is it an Esellerate?")

        Dim retval As Integer

        Dim SN As String
        Try
            ' The esellerate object is created by getEssellerate on first use and reused by later
            ' calls.
            If IsNothing(esellerate) Then
                esellerate = getEssellerate()
            End If

            retval = esellerate.ValidateSerialNumber(txtSerialNumber.Text, TxtFirstName.Text & " " & TxtLastName.Text, "", PublisherKey)

            SN = SerialPrefix

            'Validate serial number
            If retval > 0 Then
                ' serial Number is valid, validate activation
                'if the SN is not an esellerate SN , then first call validateActivation, to avoid unauthorized access error
                If SN <> Mid(txtSerialNumber.Text, 1, Len(SerialPrefix)) Then
                    retval = 0
                    Return success
                End If
                Dim code As Integer = 9999
                Dim val As Integer = 9999
                Try
                    val = esellerate.ValidateActivation(publisherID, activationID, txtSerialNumber.Text)
                Catch ex As Exception
                    SamHistoryWiper.logDebug.WriteLine("in validateSN, called eSellerate.ValidateActivation(....) " & ex.ToString)
                End Try
                Try
                    ' Unlike validateSN, activation is attempted whenever ValidateActivation
                    ' returns non-zero, on any platform.
                    If val <> 0 Then
                        code = esellerate.ActivateSerialNumber(publisherID, activationID, txtSerialNumber.Text, 0)
                        '0 is success , -2500 or -1 should be returned
                    Else
                        code = val
                    End If
                Catch ex As Exception
                    SamHistoryWiper.logDebug.WriteLine("in validateSN after call eSelerate.ActivateSerialNumber(...) " & ex.ToString)
                End Try
                Select Case code
                    Case 0
                        TrialMode = False
                        serialNumber = txtSerialNumber.Text
                        mustValidateSN = False
                        success = True
                    Case -2, -1, -2500
                        'already activated

                    Case -25001
                        b.WriteLine("The Serial Number you entered is invalid")
                        b.WriteLine("Serial Numbers are case sensitive, and must be entered")
                        b.WriteLine("Exactly as seen in your order receipt")
                        MsgBox(b.ToString, MsgBoxStyle.Critical, "Invalid Serial Number")
                        TrialMode = True
                        success = False
                        If (txtEmail.Text <> "") Then
                            b.WriteLine("User's Email: " & txtEmail.Text)
                        End If
                        NotifyAboutInvalidSN(b.ToString(), txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                        Return False
                    Case -25003
                        TrialMode = True
                        success = False
                        b.WriteLine("Sorry, please place another order or contact support")
                        b.WriteLine("This serial Number is in the black list as a stolen Serial Number")
                        MsgBox(b.ToString, MsgBoxStyle.Critical, "Black listed Serial Number")
                        If (txtEmail.Text <> "") Then
                            b.WriteLine("User's Email: " & txtEmail.Text)
                        End If
                        Try
                            NotifyAboutInvalidSN(b.ToString, txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                        Catch ex As Exception

                        End Try
                        Return success
                    Case -25004
                        TrialMode = True
                        success = False
                        b.WriteLine("This Serial Number can not be used, the product was returned")
                        b.WriteLine("Please place another order of Easy SpaceGuard.")
                        b.WriteLine("This serial number can not be used")
                        MsgBox(b.ToString, MsgBoxStyle.Critical, "Product Returned")
                        If (txtEmail.Text <> "") Then
                            b.WriteLine("User's Email: " & txtEmail.Text)
                        End If
                        Try
                            NotifyAboutInvalidSN(b.ToString(), txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                        Catch ex As Exception

                        End Try
                        Return success
                    Case -25005
                        b.WriteLine("Activation Limit for this Serial Number was reached")
                        b.WriteLine("If you want to install Easy Spaceguard on more than 1 PC")
                        b.WriteLine("You must purchase additional licenses")
                        MsgBox(b.ToString, MsgBoxStyle.Critical, "Activation Limit was met")
                        TrialMode = True
                        success = False
                        Try
                            NotifyAboutInvalidSN(b.ToString(), txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                        Catch ex As Exception

                        End Try
                        Return False
                    Case -25009
                        b.WriteLine("This serial number is associated with another order")
                        b.WriteLine("Please logon to http://www.esellerate.net  and check your order")
                        b.WriteLine("Record and reenter your serial number")
                        b.WriteLine("Or purchase additional copies of " & Application.ProductName)

                        MsgBox(b.ToString, MsgBoxStyle.Critical, "Serial number not from your Order")
                        TrialMode = True
                        success = False
                        Try
                            NotifyAboutInvalidSN(b.ToString(), txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                        Catch ex As Exception

                        End Try
                        Return False

                    ' Unlike validateSN, 9999 never reaches the save steps here.
                    Case 9999
                        SamHistoryWiper.logDebug.WriteLine("ValidateSerial number failed with unknown error...")
                        'First/Last Name must match name on credit card
                        Try
                            b.WriteLine("retCode: 9999 ValidateSerial number failed with unknown error...")
                            NotifyAboutInvalidSN(b.ToString(), txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
                        Catch ex As Exception

                        End Try
                        mustValidateSN = True
                        'return false for now so we do not fall in the catch statement and we refrain from 
                        'calling esellerate activation agains for the remainding of this session.
                        Return False
                End Select
                ' Codes 0, -2, -1, -2500 and any unlisted code reach this point. Besides the
                ' license and settings, this path also stores runmode under AppRegKey.
                saveLicense(txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)

                SaveSetting("Easy SpaceGuard", "enregistrement", enregistrement, txtSerialNumber.Text)
                SaveSetting("Easy Spaceguard", "enregistrement", "runmode", tool.EncryptData(licenseGoodStatus))
                'also save runmode in the registry
                TrialMode = False
                success = True
                Try
                    Dim appReg As Microsoft.Win32.RegistryKey = Nothing
                    Try
                        appReg = getRegistryKey(AppRegKey, True)
                    Catch ex As UnauthorizedAccessException
                        ' When the user key is refused, the same path under HKLM is tried. If both
                        ' fail, appReg stays Nothing and only the registry write is skipped.
                        Try
                            appReg = Registry.LocalMachine.OpenSubKey(AppRegKey, True)
                        Catch exc As Exception
                        End Try

                    End Try
                    If (Not IsNothing(appReg)) Then
                        appReg.SetValue(enregistrement, txtSerialNumber.Text)
                        appReg.SetValue("runmode", tool.EncryptData(licenseGoodStatus))
                        appReg.Close()
                    End If
                Catch ex As Exception
                    SamHistoryWiper.logDebug.WriteLine(ex.ToString)
                End Try
                Return success
            End If

            ' Reached when the remote check returned 0 or less. The message asks the user to match
            ' the names on the order, and the notification adds the email.
            b.WriteLine("My appologies, I failed to validate your serial number")
            b.WriteLine("Please verify that you have entered the Serial Number exactly")
            b.WriteLine("as it is written in your Order receipt...")
            b.WriteLine("verify that you use the same first name and last name that is in your order")
            b.WriteLine("Return code: " & retval)

            MsgBox(b.ToString, MsgBoxStyle.Critical, "Invalid Serial Number")
            If (txtEmail.Text <> "") Then
                b.WriteLine("User's Email: " & txtEmail.Text)
            End If

            Try
                NotifyAboutInvalidSN(b.ToString, txtSerialNumber.Text, TxtFirstName.Text, TxtLastName.Text)
            Catch ex As Exception

            End Try
            retval = 0
            success = False

            Return success

        Catch ex As Exception
            SamHistoryWiper.logDebug.WriteLine(ex.ToString)
            ' Works like the flag in validateSN but is a separate flag, because each Static
            ' belongs to its own procedure.
            Static redownload As Boolean = False
            Dim msgF As New System.IO.StringWriter

            msgF.WriteLine("An error occured while attempting to load the E-Store engine")
            msgF.WriteLine("It is possible that the Esselerate ActiveX was not properly")
            msgF.WriteLine("registered on your system. I will attempt to download the patch")
            msgF.WriteLine("When you see the Welcom screen, please click on Next")
            msgF.WriteLine("And apply the patch, then restart Easy SpaceGuard.")
            msgF.WriteLine("Then try again.")
            If (redownload) Then
                msgF.WriteLine("Please email support to help you resove this problem")
                msgF.WriteLine("support@vendor.example")
                msgF.WriteLine("Write the steps so we can attempt to reproduce this problem")

            End If
            Try
                If (Not redownload) Then
                    redownload = downloadApplyEsseleratePatch(eSelleratePatch)
                End If

                MsgBox(msgF.ToString, MsgBoxStyle.Critical, "Problem with Activation")
                Me.SendToBack()
            Catch ex1 As Exception
                SamHistoryWiper.logDebug.WriteLine(ex.ToString)
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Hides the form the same way ImgClose_Click does.
    ''' </summary>
    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        ' Hide the splash screen
        Me.Visible = False
        Me.Hide()
    End Sub

    Private Sub rTxtRegisterMsg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rTxtRegisterMsg.TextChanged

    End Sub

    ''' <summary>
    ''' Cancelling hides the form without touching success, so isSuccess keeps whatever the last
    ''' validation set.
    ''' </summary>
    Private Sub ButCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCancel.Click
        ' Hide the splash screen
        Me.Visible = False
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Str pads positive numbers with a leading space, so the caption becomes title &amp; " |
    ''' closing in  120 Seconds". When the count reaches 0 the form hides. The timer stays enabled,
    ''' so each later tick finds TimeToClose below 1 and calls Hide again.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.TimeToClose -= 1
        If TimeToClose < 1 Then
            ' close 
            Me.Visible = False
            Me.Hide()
        Else
            Me.Text = title & " | closing in " & Str(TimeToClose) & " Seconds"
        End If
    End Sub

    ''' <summary>
    ''' Turns the countdown off when the form closes. The purchase and activate buttons also turn it
    ''' off.
    ''' </summary>
    Private Sub formSplash_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            Timer1.Enabled = False
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sends a report through notifyRemote with the names, the serial, the message shown, the
    ''' machine and user names and the calling method, but only when enableSnNotification is True.
    ''' nbtries is Static, so it counts per form instance, and it rises only when notifyRemote
    ''' returns True. Reports stop once it exceeds maxSnNotification; with a limit of 3, four
    ''' reports go out.
    ''' </summary>
    Private Sub NotifyAboutInvalidSN(ByVal msg As String, ByVal sn As String, ByVal firstname As String, ByVal lastname As String)
        ' notify use about invalid sn
        If (enableSnNotification = True) Then
            Static nbtries As Integer = 0

            If (nbtries > maxSnNotification) Then
                Exit Sub
            End If
            Try
                logDebug.WriteLine("about to set up for notifyRemote call.")
                Dim body As New StringBuilder
                body.Append("User: ")
                body.Append(firstname + " " + lastname)
                body.Append(" entered invalid Serial Number ")
                body.Append(sn)
                body.Append(vbCrLf)
                body.Append("Message displayed to user: ")
                body.Append(msg)
                body.Append(vbCrLf)
                body.Append("Computer name: ")
                body.Append(Environment.MachineName)
                body.Append(vbCrLf)
                body.Append("Username: ")
                body.Append(Environment.UserName)
                body.Append(vbCrLf)
                Dim methodName As String = ""
                Try
                    Dim mb As System.Reflection.MethodBase
                    Dim st As New StackTrace
                    ' Frame 0 is this method, so frame 1 is its caller, such as validateSN. Any
                    ' failure here leaves methodName empty.
                    mb = st.GetFrame(1).GetMethod
                    methodName = String.Format("{0}.{1}", mb.ReflectedType.FullName, mb.Name)
                Catch ex As Exception
                End Try
                body.Append("called Method: ")
                body.Append(methodName)
                body.Append(vbCrLf)

                If (notifyRemote(firstname & ": Invalid Serial Number | Easy Spaceguard", body.ToString, "support@vendor.example", "test@vendor.example")) Then
                    nbtries += 1
                End If
            Catch ex As Exception
                logDebug.WriteLine(ex.ToString)

            End Try
        Else
            logDebug.WriteLine("sn notification disabled.")
        End If

    End Sub

    ''' <summary>
    ''' Runs on the thread started by butPurchase_Click. It calls purchase(), and when the result
    ''' compares equal to 0 it hides the form's controls through setControlVisibility. Any exception
    ''' is logged.
    ''' </summary>
    Public Sub doPurchase()
        Dim ret As String
        Try
            ret = ""
            ret = purchase()
            Select Case ret
                Case -3
                    'the error is due at loading ESELLERATE so re-download the patch
                    'and try again, we will do this only once, so let's set a flag
                Case 0
                    setControlVisibility(Me, False)
                Case Else

            End Select

        Catch ex As Exception
            logDebug.WriteLine(ex.ToString)
        End Try

    End Sub
End Class
