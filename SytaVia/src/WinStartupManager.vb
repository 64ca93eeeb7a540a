' Finds the programs set to run at Windows startup and shows them in a checkbox list view, where
' the user can disable, re-enable or remove the checked ones. On load, setupListViewUI reads four
' Run-type registry keys, the per-user and all-users Startup folders, and the win.ini load and run
' lines. Every row goes through AddNameValuePair and gets four columns: name, source label, data
' and status. setStartupMode chooses what to do with each checked row by the lowercased source
' label, so the labels written at load time must match the ones it compares against. Registry rows
' are edited in place, Startup folder rows go to setStartupFolderLink, and win.ini rows go to
' removeFromWinIni. A context menu acts on the focused row, and the iDockable members let a host
' close the control through the closing event.
Imports system.io
Imports SytaVia.Org.Mentalis.Files
Imports Microsoft.Win32

Partial Public Class WinStartupManager
    Implements iDockable

    ''' <summary>
    ''' Serves both as the action passed to setStartupMode and as the image index of each row,
    ''' because AddNameValuePair passes it to the ListViewItem constructor; every row is added with
    ''' startup (4).
    ''' </summary>
    Enum statusType
        remove = 1
        enabled = 2
        disable = 3
        startup = 4
    End Enum

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ' Description:  Startup status UI implementation
    '               Find all items that is setup to run at startup...
    ' -------------------------------------------------------------
    ' Show the UI for 
    ' 1) Configure system, User, Startup folder und win.ini startup settings
    ' -------------------------------------------------------------


    Private Sub setupListViewUI()
        ' Column order is fixed: SubItems(1) is the source label used for dispatch, SubItems(2)
        ' holds the path or command line, and SubItems(3) is the status text that actions
        ' overwrite.
        With ctlWSMListView
            .Columns.Add("Process Name", 100, HorizontalAlignment.Left)
            .Columns.Add("Startup type", 80, HorizontalAlignment.Left)
            .Columns.Add("Startup data", 250, HorizontalAlignment.Left)
            .Columns.Add("Action Status", 80, HorizontalAlignment.Left)
        End With

        ctlWSMListView.CheckBoxes = True
        ctlWSMListView.View = View.Details
        ctlWSMListView.GridLines = True
        ctlWSMListView.FullRowSelect = True
        ' Redrawing is suspended while rows are added; both Try blocks below swallow their errors,
        ' so EndUpdate is still reached.
        ctlWSMListView.BeginUpdate()

        Const mainKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"

        Dim RegKey As Microsoft.Win32.RegistryKey
        Try
            ' Keys are opened read-only and getRegistryInfo closes them. A missing key comes back
            ' as Nothing, and getRegistryInfo absorbs that, but an exception thrown by OpenSubKey
            ' itself lands in the Catch below and the remaining keys are not read.
            RegKey = Registry.CurrentUser.OpenSubKey(mainKey, False)
            Me.getRegistryInfo(RegKey, "Current User")

            RegKey = Registry.LocalMachine.OpenSubKey(mainKey, False)
            getRegistryInfo(RegKey, "All users")

            RegKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce", False)
            getRegistryInfo(RegKey, "RunOnce")

            RegKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunServices", False)
            getRegistryInfo(RegKey, "RunServices")
        Catch ex As Exception
        End Try

        Try
            Dim startupPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
            getStartupFolderInfo(startupPath)
            ' The all-users startup folder, wherever this Windows version keeps it. A path that
            ' doesn't exist is skipped by getStartupFolderInfo.
            startupPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup)
            getStartupFolderInfo(startupPath)

            ' Show win.ini startup items
            getStartupFromWinIni()
            ' End show win.ini startup items
        Catch ex As Exception
        End Try

        ctlWSMListView.EndUpdate()

        Me.LblMsg.Visible = False
    End Sub

    ' Disable/enable/remove Windows file based links
    Public Function setStartupMode(ByVal actionType As statusType) As Boolean
        ' Only registry changes set this to True; Startup folder and win.ini rows never affect the
        ' result.
        Dim actionStatus As Boolean = False
        Try
            Dim litem As ListViewItem
            Dim regKey As Microsoft.Win32.RegistryKey = Nothing
            Dim curRegValue As String
            Dim keyString As String = "Software\Microsoft\Windows\CurrentVersion\Run"
            For Each litem In ctlWSMListView.CheckedItems
                ' Each row opens its own key: a row that isn't a registry row gets none.
                If Not IsNothing(regKey) Then regKey.Close()
                ' keyString is reset for every row because the RunOnce and RunServices cases
                ' overwrite it.
                regKey = Nothing
                keyString = "Software\Microsoft\Windows\CurrentVersion\Run"
                Select Case LCase(litem.SubItems(1).Text)
                    Case "current user"
                        ' The key is opened writable, which can raise an access exception. That
                        ' exception ends the whole loop in the Catch below, so the rows after it
                        ' are left untouched.
                        regKey = Registry.CurrentUser.OpenSubKey(keyString, True)
                    Case "all users"
                        regKey = Registry.LocalMachine.OpenSubKey(keyString, True)
                    Case "runonce"
                        keyString = "Software\Microsoft\Windows\CurrentVersion\RunOnce"
                        regKey = Registry.LocalMachine.OpenSubKey(keyString, True)
                    Case "runservices"
                        keyString = "Software\Microsoft\Windows\CurrentVersion\RunServices"
                        regKey = Registry.LocalMachine.OpenSubKey(keyString, True)
                    Case "startup folder"
                        Call setStartupFolderLink(actionType, litem)
                    Case "win.ini"
                        ' win.ini entries can only be removed; Disable and Enable leave them alone.
                        If actionType = statusType.remove Then Call removeFromWinIni(litem.Text, litem)
                End Select

                If Not IsNothing(regKey) Then
                    Select Case actionType
                        Case statusType.disable
                            ' Disable startup
                            curRegValue = regKey.GetValue(litem.Text, "")
                            ' A missing or empty value reads as "" and the row is skipped; the
                            ' open key is closed at the start of the next pass or after the loop.
                            If curRegValue = "" Then
                                Continue For  ' Can not disable what doesn't exist, skip to next
                            End If
                            ' The ";" marker is added only once, so disabling twice gives
                            ' ";C:\app.exe /min" and not ";;C:\app.exe /min"; getRegistryInfo
                            ' reports such values as "disabled".
                            If Not curRegValue.StartsWith(";") Then
                                curRegValue = ";" & curRegValue
                            End If
                            regKey.SetValue(litem.Text, curRegValue)
                            actionStatus = True

                            ' Update the listview
                            litem.SubItems(3).Text = "Disabled"

                        Case statusType.remove
                            'Delete startup
                            regKey.DeleteValue(litem.Text, False)
                            actionStatus = True

                            ctlWSMListView.Items.Remove(litem)

                        Case statusType.enabled
                            ' Re-enable startup
                            curRegValue = regKey.GetValue(litem.Text, "")
                            ' Values without a leading ";" are left alone and their row status is
                            ' not changed. TrimStart strips every leading semicolon, so ";;x"
                            ' becomes "x".
                            If curRegValue.StartsWith(";") Then
                                curRegValue = curRegValue.TrimStart(New Char() {";"c})
                                regKey.SetValue(litem.Text, curRegValue)

                                actionStatus = True
                                ' Update listview
                                litem.SubItems(3).Text = "Re-enabled"
                            End If
                    End Select
                End If
            Next
            ' Closes the key opened for the last registry row; earlier keys were closed at the top
            ' of the loop.
            If Not IsNothing(regKey) Then regKey.Close()
            ctlWSMListView.Refresh()
        Catch e As Exception
            actionStatus = False
            Dim sWriter As New IO.StringWriter()
            With sWriter
                ' Access-denied and security exceptions get the administrator hint; any other
                ' exception shows its own message.
                If TypeOf e Is System.UnauthorizedAccessException Or TypeOf e Is System.Security.SecurityException Then
                    .WriteLine("Unauthorized Registry Access")
                    .WriteLine("Windows did not allow Write access to this part of the Registry")
                    .WriteLine("The most likely cause is that you are not an Administrator")
                    .WriteLine("Please login with an Administrator account")
                    .WriteLine("Or run the software by selecting 'Run As Administrator'")
                    MsgBox(.ToString, MsgBoxStyle.Critical, "Unauthorized Access")
                Else
                    .WriteLine("Unexpected Error while accessing the Registry")
                    .WriteLine(e.Message)
                    MsgBox(.ToString, MsgBoxStyle.Critical, "Unexpected error")
                End If
            End With
        End Try
        Return actionStatus
    End Function

    Public Function removeFromWinIni(ByVal what As String, ByVal lItem As ListViewItem) As Boolean
        Dim winDir As String = System.Environment.GetEnvironmentVariable("windir") & "\win.ini"
        ' Without a win.ini there is nothing to remove, and the row stays in the list.
        If Not IO.File.Exists(winDir) Then
            Return False
        End If

        Dim ir As New IniReader(winDir)
        With ir
            Dim curLoad As String = .ReadString("windows", "load", "")
            If curLoad <> "" Then
                ' The load line is tried first and only one line is changed per call. Only the
                ' space-separated entries equal to the text are removed from that line.
                If Array.IndexOf(Split(curLoad, " "), what) > -1 Then
                    ' Tokens are matched exactly and case-sensitively: load "a.exe b.exe a.exe"
                    ' with what "a.exe" becomes "b.exe".
                    curLoad = Join(Array.FindAll(Split(curLoad, " "), Function(t) t <> what), " ")
                    .Write("windows", "load", curLoad)

                    ' Update ListView
                    ctlWSMListView.Items.Remove(lItem)

                    Return True
                End If
            End If
            ' The run line is only checked when the load line had no matching token.
            Dim curRun As String = .ReadString("windows", "run", "")
            If curRun <> "" Then
                If Array.IndexOf(Split(curRun, " "), what) > -1 Then
                    curRun = Join(Array.FindAll(Split(curRun, " "), Function(t) t <> what), " ")
                    .Write("windows", "run", curRun)

                    ' Update ListView
                    ctlWSMListView.Items.Remove(lItem)

                    Return True
                End If
            End If
        End With
        ' Reached when neither line contains the text; the row stays in the list.
        Return False
    End Function

    ' Disable/enable/remove Startup folder links
    Public Function setStartupFolderLink(ByVal status As statusType, ByVal litem As ListViewItem) As Boolean
        Dim lnkPath As String
        Select Case status
            Case statusType.disable
                ' getStartupFolderInfo never lists files ending in ".ini", so for its rows this
                ' branch always marks them "Can not disable".
                lnkPath = litem.SubItems(2).Text
                ' Just like win.ini initialisation
                If Not lnkPath.EndsWith(".ini") Then
                    litem.SubItems(3).Text = "Can not disable"
                    LblMsg.Text = "Start Menu startup items can not be disabled, please select Remove"
                End If

            Case statusType.enabled
                lnkPath = litem.SubItems(2).Text
                ' Startup folder files cannot be re-enabled here; the row is only marked.
                litem.SubItems(3).Text = "Can not enable"

            Case statusType.remove
                ' The data column holds the full file path, so removal deletes that file; a file
                ' already gone leaves the row untouched.
                If System.IO.File.Exists(litem.SubItems(2).Text) Then
                    Try
                        System.IO.File.Delete(litem.SubItems(2).Text)
                        ctlWSMListView.Items.Remove(litem)

                        LblMsg.Text = litem.Text & " successfully removed from startup folder."
                    Catch ex As Exception
                        ' A failed delete is only logged, and the row stays in the list.
                        SamHistoryWiper.logDebug.WriteLine("in setStartupFolderLink(): " & ex.ToString)
                    End Try
                End If
        End Select
    End Function

    ' Read the win.ini load and run entries and add them to the listview
    Public Sub getStartupFromWinIni()
        Dim winDir As String = System.Environment.GetEnvironmentVariable("windir") & "\win.ini"
        If Not IO.File.Exists(winDir) Then
            Exit Sub
        End If
        ' If it exist, if it contains data and is greater than 5 characters
        ' When it only contains 2 CrLf's it is more than 2 but not more than 5
        Dim ir As New IniReader(winDir)
        With ir
            .Section = "windows"
            Dim curLoad As String = .ReadString("windows", "load", "")
            Dim curRun As String = .ReadString("windows", "run", "")

            ' Add each entry
            If curLoad <> "" Then
                ' Lines of five characters or fewer are treated as empty, per the note above.
                If Len(curLoad) > 5 Then
                    ' Each space-separated token becomes its own row, with the token as both name
                    ' and data; removeFromWinIni later matches on that same token.
                    Dim strArray() As String = Split(curLoad, " ")
                    Dim curItem As String
                    For Each curItem In strArray
                        Me.AddNameValuePair(curItem, "Win.Ini", curItem, statusType.startup, "Obsolete")
                    Next
                End If
            End If

            If curRun <> "" Then
                If Len(curRun) > 5 Then
                    Dim strArray() As String = Split(curRun, " ")
                    Dim curItem As String
                    For Each curItem In strArray
                        Me.AddNameValuePair(curItem, "Win.Ini", curItem, statusType.startup, "Obsolete")
                    Next
                End If
            End If
        End With
    End Sub


    ' -------------------------------Get Current Users Registry info---------------------------
    Public Sub getRegistryInfo(ByVal rg As Microsoft.Win32.RegistryKey, ByVal mode As String)
        Dim valueNames() As String

        Try
            ' When the key could not be opened, rg is Nothing and the exception is swallowed here,
            ' so nothing is added.
            valueNames = rg.GetValueNames

            Dim subItem As String = mode
            Dim vlData As String = ""
            Dim value As String
            Dim str_actionStatus As String = ""
            For Each value In valueNames
                vlData = rg.GetValue(value, "")
                ' Empty values are skipped, so they never appear as rows.
                If vlData <> "" Then
                    ' A leading ";" is the marker that setStartupMode's disable action writes, so
                    ' such rows start out with status "disabled".
                    If vlData.StartsWith(";") Then
                        str_actionStatus = "disabled"
                    Else
                        str_actionStatus = ""
                    End If

                    Me.AddNameValuePair(value, subItem, vlData, statusType.startup, str_actionStatus)
                End If
            Next
        Catch ex As Exception
        End Try
        ' Closing has its own Try so that a Nothing key does not raise an error out of this
        ' method.
        Try
            rg.Close()
        Catch ex As Exception

        End Try
    End Sub


    ' -----------------------------------Get current users Startup directory file(s)---------------
    Public Sub getStartupFolderInfo(ByVal startupFolder As String)
        ' A missing folder, such as an unresolved special-folder path, adds nothing.
        If Not IO.Directory.Exists(startupFolder) Then
            Exit Sub
        End If

        Dim curFile As String
        Dim fileArray() As String
        Dim first As Integer
        Dim last As Integer
        Dim curListObj As String
        Try
            fileArray = IO.Directory.GetFiles(startupFolder)

            For Each curFile In fileArray
                ' Files ending in ".ini" are skipped; anything ending in "_disabled" is kept.
                If Not curFile.EndsWith(".ini") Or curFile.EndsWith("_disabled") Then
                    ' Mid is 1-based, so +2 is the first character after the last backslash. The
                    ' whole file name is kept, so a "_disabled" after its extension is seen below.
                    first = curFile.LastIndexOf("\") + 2 ' get first position
                    ' Worked example: "C:\S\app.lnk" has its last "\" at index 4, so first = 6,
                    ' last = 12 - 6 + 1 = 7, and Mid gives "app.lnk".
                    last = Len(curFile) - first + 1         ' Get nbr of characters
                    curListObj = Mid(curFile, first, last)    ' Extract application name
                    If Not curListObj.EndsWith("_disabled") Then
                        ' Add item to listbox
                        Me.AddNameValuePair(curListObj, "Startup folder", curFile, statusType.startup)
                    ElseIf curListObj.EndsWith("_disabled") Then
                        ' Add disabled item to listbox
                        curListObj = curListObj.Substring(0, Len(curListObj) - 9)
                        Me.AddNameValuePair(curListObj, "Startup folder", curFile, statusType.startup, "disabled")
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Public Sub AddNameValuePair(ByVal Item As String, ByVal SubItem As String, _
                ByVal subSubItem As String, ByVal status As statusType, Optional ByVal txt As String = "")
        Dim ListItem As ListViewItem
        ' The status value is used as the row's image index.
        ListItem = New ListViewItem(Item, status)
        ListItem.SubItems.Add(SubItem)
        ListItem.SubItems.Add(subSubItem)
        ' txt defaults to "", so every row has a fourth column; setStartupMode and setLVUIStatus
        ' write SubItems(3) and rely on it.
        ListItem.SubItems.Add(txt)
        ctlWSMListView.Items.Add(ListItem)
    End Sub

    ''' <summary>
    ''' Changes only the list view text and colors for the checked rows; nothing in the registry or
    ''' on disk is touched.
    ''' </summary>
    Public Sub setLVUIStatus(ByVal stat As statusType)
        Dim lvwitem As ListViewItem
        For Each lvwitem In ctlWSMListView.CheckedItems
            Select Case stat
                Case statusType.disable
                    lvwitem.SubItems(3).Text = "disabled"
                    lvwitem.SubItems(3).ForeColor = Color.Red
                Case statusType.remove
                    ctlWSMListView.Items.Remove(lvwitem)
                Case statusType.enabled
                    lvwitem.SubItems(3).Text = "re-enabled"
                    lvwitem.SubItems(3).ForeColor = Color.Green
            End Select
        Next
        ctlWSMListView.Refresh()
    End Sub
    Public Sub askGoogle(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' With no focused row, FocusedItem is Nothing, and the resulting exception shows the
            ' message in the Catch.
            Dim itm As ListViewItem = ctlWSMListView.FocusedItem
            ' The name is percent-encoded so that spaces or "&" in it do not break the query
            ' string.
            Process.Start("http://www.google.com/search?q=" & Uri.EscapeDataString(itm.Text))
        Catch ex As Exception
            LblMsg.Text = "Sorry, I am unable to start browser process to ask Google..."
        End Try
    End Sub

    Public Sub killRunningProcess(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim itm As ListViewItem = ctlWSMListView.FocusedItem
            Dim executable As String = getExecutable(itm.SubItems(2).Text)
            If IO.File.Exists(executable) Then
                Dim exef As New System.IO.FileInfo(executable)

                ' The last four characters are dropped, which assumes a three-letter extension:
                ' "app.exe" becomes "app".
                Dim filename As String = Mid(exef.Name, 1, Len(exef.Name) - 4)
                Dim proc As Process = SamHistoryWiper.getRunningProcess(filename)
                If Not IsNothing(proc) Then
                    LblMsg.Text = "Attempting to close " & filename
                    ' The process is first asked to close through its main window; Kill is used
                    ' only when CloseMainWindow returns False, for example when it has no main
                    ' window.
                    If Not (proc.CloseMainWindow) Then
                        proc.Kill()
                    End If

                Else
                    LblMsg.Text = "Process is not currently running..."
                End If

            End If
        Catch ex As Exception
            LblMsg.Text = "Sorry, I am unable to kill this process...err: " & ex.Message
        End Try
    End Sub

    Protected Function getExecutableOld(ByVal text As String) As String
        Dim temp As String = text

        Dim MiddleSlash As Integer
        Dim last As Integer
        Dim LastSlash As Integer

        If temp.StartsWith("""") Then
            ' Removes quotes only at the two ends; any inner quote is cleared by the second Trim
            ' further down.
            temp = temp.Trim(New Char() {""""c})
        End If
        last = Len(temp)        ' Get the lenght

        LastSlash = temp.LastIndexOf("\")   ' Check for multiple \ in path
        MiddleSlash = temp.LastIndexOf("/") ' Are 2 char to string text end

        ' The cut at MiddleSlash - 1 also drops the character before "/". Example: "C:\app.exe
        ' /min" has "/" at 11, and Substring(0, 10) gives "C:\app.exe".
        If MiddleSlash > 1 Then
            ' This is probably the end so remove remaining 2 chars from ix
            temp = temp.Substring(0, MiddleSlash - 1)
        Else
            MiddleSlash = temp.LastIndexOf("-", LastSlash, last - LastSlash - 1)
            If MiddleSlash > 1 Then
                temp = temp.Substring(0, MiddleSlash - 1)
            End If
        End If

        ' Needed for quoted paths: "\"C:\app.exe\" /min" becomes `C:\app.exe" /min` after the
        ' first Trim, then `C:\app.exe"` after the cut, and only this Trim drops the last quote.
        temp = temp.Trim(New Char() {""""c})
        getExecutableOld = temp

    End Function
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are matched by their lowercased caption, and setStartupMode's Boolean result is
        ' ignored.
        Select Case LCase(e.Button.Text)
            Case "exit"
                RaiseEvent closing(Me, Nothing)
            Case "enable"
                setStartupMode(statusType.enabled)
            Case "remove"
                setStartupMode(statusType.remove)
            Case "disable"
                setStartupMode(statusType.disable)
        End Select
    End Sub

    Dim aTab As String = vbTab
    ''' <summary>
    ''' The path is built from the application's own folder when the control is created, not from a
    ''' Windows Startup folder.
    ''' </summary>
    Dim disabledFolder As String = System.Windows.Forms.Application.StartupPath & "\Disabled_StartupFolder"

    ''' <summary>
    ''' The list is filled first; the menu items below act on the focused row, not on the checked
    ''' rows.
    ''' </summary>
    Private Sub WinStartupManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Show all startup items
        setupListViewUI()

        Dim mnAskGoogle As New MenuItem("Ask Google...", New System.EventHandler(AddressOf askGoogle))
        Dim mnKill As New MenuItem("Kill running process", New System.EventHandler(AddressOf killRunningProcess))

        Dim mnContext As New ContextMenu
        mnContext.MenuItems.Add(mnAskGoogle)
        mnContext.MenuItems.Add(mnKill)

        ctlWSMListView.ContextMenu = mnContext
    End Sub

    Private Sub ctlWSMListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlWSMListView.SelectedIndexChanged
        ' For the selected item, try to extract info from .exe if any

        Dim appName As String = ""
        ' With no focused row the exception is swallowed and appName stays "", so File.Exists
        ' fails and the label is hidden.
        Try
            appName = getExecutable(ctlWSMListView.FocusedItem.SubItems(2).Text)
        Catch ex As Exception

        End Try
        ' A path that still carries the ";" disable marker loses one leading ";" so that it can be
        ' checked as a file.
        If appName.StartsWith(";") Then
            appName = appName.Remove(0, 1)
        End If

        Dim versionInfo As System.Diagnostics.FileVersionInfo
        If System.IO.File.Exists(appName) Then
            versionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(appName)
            ' Version details are shown only when the file has a product name; otherwise the label
            ' keeps its current state.
            If versionInfo.ProductName <> "" Then
                LblMsg.Text = "[File] " & versionInfo.ProductName & " [Company] " & versionInfo.CompanyName & " [Description] " & versionInfo.FileDescription
                LblMsg.Visible = True
            End If
        Else
            LblMsg.Visible = False
        End If
    End Sub

    Private Sub ctlWSMListView_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If ctlWSMListView.Items.Count > 0 Then
                ctlWSMListView.Items.Clear()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Raises the same closing event as the toolbar's Exit button, leaving the actual closing to
    ''' whatever handles the event.
    ''' </summary>
    Public Sub closeRequested() Implements iDockable.closeRequested
        RaiseEvent closing(Me, Nothing)
    End Sub

    Public Event closing As iDockable.closingEventHandler Implements iDockable.closing

    Public Event DockRequested As iDockable.DockRequestedEventHandler Implements iDockable.DockRequested

    Public Function getTitle() As String Implements iDockable.getTitle
        Return "Windows Startup Manager Tool"
    End Function

    Public Event UnDockRequested As iDockable.UnDockRequestedEventHandler Implements iDockable.UnDockRequested

    Public Sub setEnableStateOfDockButton(Optional ByVal enabled As Boolean = True) _
    Implements iDockable.setEnableStateOfDockButton
    End Sub

End Class
