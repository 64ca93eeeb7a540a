' Shows a privacy report window with three kinds of traces: cookies, Run-command history and
' recent-document links. Each is fetched from clsWiper into its own list, and a progress bar
' scores how many were found. On load the lists are filled first and the score is computed from
' their item counts, then optional RTF help text is loaded from the start-up folder. Delete
' buttons remove checked cookie or recent-document files from disk, or matching RunMRU registry
' values, then refill the lists and recompute the score. In SamHistoryWiper.TrialMode every delete
' is replaced by a purchase prompt.
Imports alsarix.CleanUpLibrary
Imports Microsoft.Win32
Imports System.Windows

Public Class FormPrivacyReport
    Inherits System.Windows.Forms.form

    ''' <summary>
    ''' Log written by Load, the delete methods and askToRegister; it stays Nothing under the
    ''' parameterless constructor until setLog supplies it.
    ''' </summary>
    Dim logDebug As Global.com.alsarix.toolbox.samToolBox.clsLog

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Same as the parameterless constructor but also stores the log, so no separate setLog call is
    ''' needed.
    ''' </summary>
    Public Sub New(ByVal log As Global.com.alsarix.toolbox.samToolBox.clsLog)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        logDebug = log
        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub TabCookies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabCookies.Click

    End Sub

    Public Sub setLog(ByVal log As Global.com.alsarix.toolbox.samToolBox.clsLog)
        logDebug = log
    End Sub

    Private Sub FormPrivacyReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The purchase button is visible only while in trial mode.
        ButBuyNow.Visible = SamHistoryWiper.TrialMode
        'process all 3 lists
        Me.populateLists()
        ' calculateRiskAssessment reads the item counts of the three lists, so it must run after
        ' populateLists.
        Me.calculateRiskAssessment(15)

        Dim str As String = Application.StartupPath & "\aboutcookies.rtf"
        ' Both RTF files are optional and a missing one is skipped; if loading throws, the logged
        ' message names whichever path str held at that moment.
        Try
            If System.IO.File.Exists(str) Then
                rTxtCookies.LoadFile(str)
            End If
            str = Application.StartupPath & "\recentdocs.rtf"
            If System.IO.File.Exists(str) Then
                rTxtRecDocDescription.LoadFile(str)
            End If

        Catch ex As Exception
            logDebug.WriteLine("file " & str & " not found " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Each source has its own Try so a failure in one still leaves the others filled; a
    ''' placeholder line added on failure counts as one item in the risk score.
    ''' </summary>
    Public Sub populateLists()
        Dim wiper As New clsWiper
        wiper.setLog(logDebug)
        Try
            Me.populateRunHistoryMRU()
        Catch ex As Exception
            LstRunHistory.Items.Add("No run history available")
        End Try
        Try
            Me.populateCookies()
        Catch ex As Exception
            chkCookiesList.Items.Add("No Cookies history available.")
        End Try
        Try
            Me.lstRecent.Items.Clear()
            ' ButDeleteRecent later treats each checked entry of this list as a file path.
            lstRecent.Items.AddRange(wiper.getRecentList)

            If lstRecent.Items.Count > 0 Then
                ' Str adds the leading space, so 10 links display as " 10".
                lblMsgRecDoc.Text = "Total Number of Recent Document Links found: " & Str(lstRecent.Items.Count)
            Else
                lblMsgRecDoc.Text = "Recent Document List is Clean."
            End If
        Catch ex As Exception
            lstRecent.Items.Add("No recent document history available")
        End Try
    End Sub

    ''' <summary>
    ''' Fills LstRunHistory from clsWiper.getRunHistory, skipping Nothing entries, and sets the
    ''' status label from the resulting count.
    ''' </summary>
    Private Sub populateRunHistoryMRU()
        Dim wiper As New clsWiper
        wiper.setLog(logDebug)
        Try
            Dim strNames() As String = wiper.getRunHistory
            Dim CountKey As Integer
            Dim Key As String

            'List all the values within the key.
            LstRunHistory.Items.Clear()
            ' BeginUpdate and EndUpdate suspend repainting while items are added one by one.
            LstRunHistory.BeginUpdate()
            For Each Key In strNames
                If Key IsNot Nothing AndAlso CountKey < strNames.Length Then
                    If Key IsNot Nothing Then LstRunHistory.Items.Add(Key)
                    CountKey += 1
                End If
            Next
            LstRunHistory.EndUpdate()
            If LstRunHistory.Items.Count > 0 Then
                LblMsgHistory.Text = "Total Number of Run History Items: " & Str(LstRunHistory.Items.Count)
            Else
                LblMsgHistory.Text = "Run Command History is clean."
            End If
        Catch ex As Exception
            ' On an exception the placeholder goes into the list while the label still reports a
            ' clean history.
            LstRunHistory.Items.Add("No run history available")
            LblMsgHistory.Text = "Run Command History is clean."
        End Try
    End Sub

    ''' <summary>
    ''' Scores exposure as a capped sum of list counts on ProgressBar1: cookies count at most 200,
    ''' run history and recent documents at most 100 each, so the sum tops out at 400, the bar's
    ''' Maximum. Example: 250 cookies, 30 run entries and 5 recent links give 200 + 30 + 5 = 235.
    ''' </summary>
    Private Sub calculateRiskAssessment(Optional ByVal base As Int32 = 15)
        Dim maxFiles As Int32 = 200
        Dim max As Int32 = 400 ' maxFiles * 2
        Dim val, nCookies, nHistory, nRecent As Int32
        Dim maxHistory As Int32 = 100
        Dim maxRecentDoc As Int32 = 100
        nCookies = chkCookiesList.Items.Count
        nHistory = LstRunHistory.Items.Count
        nRecent = lstRecent.Items.Count

        If nCookies > maxFiles Then nCookies = maxFiles
        If nHistory > maxHistory Then nHistory = maxHistory
        If nRecent > maxRecentDoc Then nRecent = maxRecentDoc

        ' Maximum is set before Value so that any value up to 400 is within range when assigned.
        ProgressBar1.Maximum = max
        If (nCookies + nHistory + nRecent) > max Then
            val = max
        Else
            val = (nCookies + nHistory + nRecent)
        End If
        ProgressBar1.Value = val

    End Sub

    ''' <summary>
    ''' Uses a new clsWiper without a log; the getCookies(False) result fills chkCookiesList, whose
    ''' checked entries ButDeleteCookies later deletes as file paths.
    ''' </summary>
    Public Sub populateCookies()
        Dim clean As New alsarix.CleanUpLibrary.clsWiper
        chkCookiesList.Items.Clear()
        Try
            chkCookiesList.Items.AddRange(clean.getCookies(False))
            If chkCookiesList.Items.Count > 0 Then
                lblTotalCookies.Text = "Total Number of Cookies Stored on Your Computer: " & Str(chkCookiesList.Items.Count)
            Else
                lblTotalCookies.Text = "No Cookies Was Found on Your Computer."
            End If
        Catch ex As Exception
            chkCookiesList.Items.Add("No Cookies history available.")
        End Try

    End Sub

    ''' <summary>
    ''' Hide rather than Close keeps the form instance and its lists alive and does not raise the
    ''' Closing handler that clears the log.
    ''' </summary>
    Private Sub ButOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOK.Click
        Try
            Me.Hide()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButDeleteCookies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButDeleteCookies.Click
        Try
            deleteSelected(chkCookiesList)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' In trial mode only the purchase prompt appears and nothing is deleted. Otherwise each
    ''' checked item is taken as a file path. Missing files are skipped, and a failure on one file
    ''' is logged without stopping the rest. Afterwards all lists are rebuilt and the score
    ''' recomputed, so deleted entries disappear.
    ''' </summary>
    Private Sub deleteSelected(ByRef Lst As CheckedListBox)
        If SamHistoryWiper.TrialMode Then
            Me.askToRegister()
        Else
            Dim strFileName As String
            For Each strFileName In Lst.CheckedItems
                Dim fs As New System.IO.FileInfo(strFileName)
                If fs.Exists Then
                    Try
                        Dim sCurrentFile As String = fs.FullName
                        Dim nCurrAttributes As Long = System.IO.File.GetAttributes(fs.FullName)
                        ' A read-only file, whatever its other flags, is reset to Normal before
                        ' deleting.
                        If (nCurrAttributes And IO.FileAttributes.ReadOnly) <> 0 Then
                            System.IO.File.SetAttributes(fs.FullName, IO.FileAttributes.Normal)
                        End If
                        System.IO.File.Delete(sCurrentFile)
                        logDebug.WriteLine("in DeleteSelection: " & sCurrentFile & " deleted Successfully...")
                    Catch ex As Exception
                        logDebug.WriteLine("in DeleteSelection: " & ex.Message)
                    End Try
                End If
            Next
            Me.populateLists()
            Me.calculateRiskAssessment(15)
        End If
    End Sub

    ''' <summary>
    ''' Opens HKCU RunMRU for writing and deletes every value whose data, with its last two
    ''' characters removed, equals a checked LstRunHistory item; for example data "abcdef" matches
    ''' the checked item "abcd". Data shorter than two characters never matches.
    ''' </summary>
    Private Sub deleteSelectedMRU()
        If SamHistoryWiper.TrialMode Then
            Me.askToRegister()
        Else
            Try
                Dim regKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\RunMRU", True)

                'Retrieve an array of string that contains all the value names.
                Dim strNames() As String = regKey.GetValueNames
                Dim CountKey As Integer

                Dim Name As String
                Dim strValue As String
                If strNames.Length > 0 Then
                    Dim strNamesParsed(strNames.Length - 1) As String
                    'List only the values we want to delete.
                    For Each Name In strNames
                        If Name IsNot Nothing AndAlso CountKey < strNames.Length Then

                            strValue = regKey.GetValue(Name)
                            Dim sValue2delete As String
                            For Each sValue2delete In LstRunHistory.CheckedItems
                                If Len(strValue) >= 2 AndAlso sValue2delete = strValue.Substring(0, Len(strValue) - 2) Then
                                    Try
                                        regKey.DeleteValue(Name)
                                    Catch ex As Exception
                                        logDebug.WriteLine("in deleteSelectedMRU() " & ex.ToString)
                                    End Try
                                End If
                            Next

                        End If
                    Next
                    ' The run list is refilled from clsWiper afterwards so removed values
                    ' disappear from the display.
                    Me.populateRunHistoryMRU()
                    regKey.Close()
                    regKey = Nothing
                End If
            Catch ex As Exception
                logDebug.WriteLine("in deleteSelectedMRU: " & ex.ToString)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clears the shared log reference when the form closes.
    ''' </summary>
    Private Sub FormPrivacyReport_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            logDebug = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButDeleteRecent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButDeleteRecent.Click

        deleteSelected(lstRecent)

    End Sub

    Private Sub ButDeleteMRU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButDeleteMRU.Click

        deleteSelectedMRU()

    End Sub

    ''' <summary>
    ''' Only a Yes answer starts SamHistoryWiper.purchase; No and Cancel return without action, and
    ''' purchase errors are logged rather than shown.
    ''' </summary>
    Private Sub askToRegister()
        Dim msg As String = "Running in Evaluation Mode, Feature not available!" & vbCrLf
        msg = msg & "Please purchase this Software for a small fee and you can take advantage of the full features" & vbCrLf
        msg = msg & "would you like to register this product now?"
        If MsgBox(msg, MsgBoxStyle.YesNoCancel, "Evaluation Mode - Feature not available") = MsgBoxResult.Yes Then
            Try
                SamHistoryWiper.purchase()
            Catch ex As Exception
                logDebug.WriteLine("In askToRegister(...) " & ex.ToString)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Mirrors a select-all checkbox onto every item of lst: Checked checks all items, any other
    ''' state unchecks them.
    ''' </summary>
    Private Sub setSelectedAll(ByRef lst As CheckedListBox, ByVal chk As CheckBox)
        Try
            Dim mycheckstate As Boolean = True
            If chk.CheckState = CheckState.Checked Then
                mycheckstate = True
            Else
                mycheckstate = False
            End If
            If lst.Items.Count > 0 Then
                Dim l As Long = lst.Items.Count
                lst.BeginUpdate()
                Dim i As Long
                For i = 0 To l - 1
                    lst.SetItemChecked(CInt(i), mycheckstate)
                Next
                lst.EndUpdate()
            Else
                ' With an empty list the checkbox is forced back to Unchecked. That raises
                ' CheckedChanged once more, which lands here again and sets the same state, so no
                ' further event follows.
                chk.CheckState = CheckState.Unchecked
            End If

        Catch ex As Exception
            Dim msg As String = "An error occured during the update of the Listbox" & vbCrLf
            msg = msg & "Please email support at support@vendor.example and describe what you were doing." & vbCrLf
            msg = msg & "thank you for your help "
            MsgBox(msg, MsgBoxStyle.Critical, "Error updating listbox")
        End Try

    End Sub

    Private Sub ChkCookiesAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCookiesAll.CheckedChanged
        setSelectedAll(Me.chkCookiesList, Me.ChkCookiesAll)
    End Sub

    Private Sub ChkRecentAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkRecentAll.CheckedChanged
        setSelectedAll(Me.lstRecent, Me.ChkRecentAll)
    End Sub


    Private Sub ButBuyNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButBuyNow.Click
        Try
            ' The purchase runs on a separate named thread so the click handler returns at once.
            Dim t As New Threading.Thread(AddressOf doPurchase)
            t.Name = "purchase thread"
            t.Start()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' After the purchase, the buy button is hidden only if trial mode has ended.
    ''' </summary>
    Private Sub doPurchase()
        SamHistoryWiper.purchase()
        If SamHistoryWiper.TrialMode = False Then SamHistoryWiper.setControlVisibility(ButBuyNow, False)

    End Sub

    Private Sub ChkHistoryAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkHistoryAll.CheckedChanged
        setSelectedAll(Me.LstRunHistory, Me.ChkHistoryAll)
    End Sub
End Class
