' Presents a window with two checked lists of cookie entries. The left list is filled from
' clsWiper.getCookies; the right list holds entries to retain, which the host fills through
' set2ndList and gets back through ListPostedEvent or the closing event. Entries move between the
' lists by the arrow buttons, which both go through addCheckItemsTo, or by drag and drop once the
' toolbar toggle has set enableDrop and AllowDrop. Checked entries in the left list can be deleted
' from disk, and the toolbar can raise ScheduleCookieIndexCleanUp for the first cookie path ending
' in index.dat. LblMsg is the status line that many handlers rewrite.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.ServiceProcess

Imports Balloon.NET
Imports alsarix.CleanUpLibrary

Public Class CookieManager
    Implements iDockable

    ' Define the events we raise
    Public Event ListPostedEvent(ByVal sender As Object, ByVal cItems As CheckedListBox.ObjectCollection)
    ''' <summary>
    ''' Raised at most once per askToCleanIndex call, with the full path of the first cookie entry
    ''' ending in index.dat.
    ''' </summary>
    Public Event ScheduleCookieIndexCleanUp(ByVal fileIndexName As String)
    Public Event UnDockRequested As iDockable.UnDockRequestedEventHandler Implements iDockable.UnDockRequested
    Public Event closing As iDockable.closingEventHandler Implements iDockable.closing
    ''' <summary>
    ''' setEnableStateOfDockButton does nothing while this is Nothing.
    ''' </summary>
    Dim dockButton As ToolBarButton
    Public Event DockRequested As iDockable.DockRequestedEventHandler Implements iDockable.DockRequested
    ''' <summary>
    ''' Gates the MouseDown handlers that start drags. The toolbar toggle flips it together with
    ''' AllowDrop on both lists.
    ''' </summary>
    Protected enableDrop As Boolean = False
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' In trial mode only the status text changes here; saving is gated in the toolbar handler.
        If SamHistoryWiper.TrialMode Then
            LblMsg.Text = "Cookie Manager is only available to Registered users, please register today to benefit from it."

        Else
            LblMsg.Text = "Welcome to Cookie Manager"
        End If

    End Sub

#End Region
    ''' <summary>
    ''' Adds each entry to the retain list once and skips entries it already holds, so repeated
    ''' calls with overlapping collections create no duplicates. An empty collection leaves the list
    ''' untouched.
    ''' </summary>
    Public Sub set2ndList(ByVal iList As Collection)
        Dim sItem As String
        If iList.Count > 0 Then
            ' BeginUpdate and EndUpdate suspend repainting, so a long list is drawn once at the
            ' end.
            chkSaveCookies.BeginUpdate()
            For Each sItem In iList
                If Not chkSaveCookies.Items.Contains(sItem) Then
                    chkSaveCookies.Items.Add(sItem)
                End If
            Next
            chkSaveCookies.EndUpdate()
        End If

    End Sub
    ''' <summary>
    ''' Unlike set2ndList, there is no duplicate check, so passing the same collection twice adds
    ''' each entry twice.
    ''' </summary>
    Public Sub set1stList(ByVal iList As ICollection)
        Dim sItem As String
        If iList.Count > 0 Then

            For Each sItem In iList
                chkCookiesList.Items.Add(sItem)
            Next

        End If


    End Sub
    ''' <summary>
    ''' Enabled defaults to True when the argument is omitted.
    ''' </summary>
    Public Sub setEnableStateOfDockButton(Optional ByVal enabled As Boolean = True) Implements iDockable.setEnableStateOfDockButton
        If Not IsNothing(dockButton) Then
            dockButton.Enabled = enabled
        End If
    End Sub
    Private Sub imgButClose_Click()

        RaiseEvent closing(Me, chkSaveCookies.Items)
    End Sub
    ''' <summary>
    ''' Rebuilds the left list from scratch. When getCookies returns Nothing or an empty array, a
    ''' single placeholder line is shown instead; on an exception, the exception text is added as a
    ''' line. Either way the list can hold lines that are not cookie paths.
    ''' </summary>
    Public Sub populateCookies()
        Dim cleaner As New clsWiper
        cleaner.setLog(SamHistoryWiper.logDebug)
        Try
            ' The list is cleared before BeginUpdate. The catch branch calls EndUpdate itself, so
            ' an exception does not leave painting suspended.
            chkCookiesList.Items.Clear()
            chkCookiesList.BeginUpdate()
            Dim completeList() As String = cleaner.getCookies(False)
            If Not IsNothing(completeList) AndAlso completeList.Length > 0 Then
                chkCookiesList.Items.AddRange(completeList)

            Else
                chkCookiesList.Items.Add("IE Cookies not available.")
            End If
            chkCookiesList.EndUpdate()
        Catch ex As Exception
            chkCookiesList.Items.Add("No Cookies history available. " & ex.ToString)
            chkCookiesList.EndUpdate()

        End Try
        cleaner = Nothing


    End Sub
    ''' <summary>
    ''' Swaps the arguments, so the checked entries of list2 move back into list1.
    ''' </summary>
    Public Sub removeCheckItems(ByVal list1 As CheckedListBox, ByVal list2 As CheckedListBox)
        addCheckItemsTo(list2, list1)
    End Sub
    ''' <summary>
    ''' Works in two passes. First it copies each checked entry of list1 into list2 unless already
    ''' there; then it removes from list1 every entry now present in list2, checked or not. Example:
    ''' list1 {a, b, c} with a checked and list2 {c}: pass one gives list2 {c, a}, and pass two
    ''' removes a and c from list1, leaving {b}.
    ''' </summary>
    Public Sub addCheckItemsTo(ByVal list1 As CheckedListBox, ByVal list2 As CheckedListBox)
        Dim sItem As String
        For Each sItem In list1.CheckedItems
            If Not list2.Items.Contains(sItem) Then
                list2.Items.Add(sItem)
            End If
        Next
        sItem = ""
        ' Iterates list2 while removing from list1, a different collection, so the enumeration
        ' stays valid.
        For Each sItem In list2.Items
            If list1.Items.Contains(sItem) Then
                list1.Items.Remove(sItem)
            End If
        Next


    End Sub

    Private Sub imgButSaveToList_Click() Handles imgButSaveToList.Click

        addCheckItemsTo(chkCookiesList, chkSaveCookies)
    End Sub


    Private Sub ImgbutRemoveFromList_Click() Handles ImgbutRemoveFromList.Click
        removeCheckItems(chkCookiesList, chkSaveCookies)

    End Sub

    Private Sub chkCookiesList_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCookiesList.Enter
        LblMsg.Text = "Click to select each cookie, then click on the right arrow to add to retain list."
    End Sub
    Private Sub chkSaveCookies_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveCookies.Enter
        LblMsg.Text = "Cookies in this list will not be deleted by the clean tasks, click the save icon to save list."
    End Sub
    Private Sub chkCookiesList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCookiesList.GotFocus
        chkCookiesList_Enter(sender, e)
    End Sub
    Private Sub chkSaveCookies_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveCookies.GotFocus
        chkSaveCookies_Enter(sender, e)
    End Sub


    ''' <summary>
    ''' Snapshots the checked entries first, because removing items from list1 while enumerating its
    ''' CheckedItems would invalidate that enumeration.
    ''' </summary>
    Protected Sub deleteSelectedCookies(ByVal list1 As CheckedListBox)
        Dim cookiesList As New ArrayList
        LblMsg.Text = "Deleting selected cookies on request, please wait..."
        Dim f As String
        For Each f In list1.CheckedItems
            cookiesList.Add(f)

        Next

        f = ""
        For Each f In cookiesList
            ' Each entry is treated as a file path. A failed delete is swallowed, that entry stays
            ' in the list, and the loop continues with the rest.
            Try

                File.Delete(f)
                list1.Items.Remove(f)
            Catch ex As Exception

            End Try
        Next
        list1.Refresh()
        ' The count is the number of entries that were checked, taken from the snapshot.
        LblMsg.Text = CStr(cookiesList.Count) & " cookies were successfully manually deleted..."
        cookiesList.Clear()
        cookiesList = Nothing

    End Sub

    Private Sub imgButDelete_Click() Handles imgButDelete.Click
        Dim sw As New StringWriter
        sw.WriteLine("Are you sure you want to delete the selected cookies?")
        sw.WriteLine("They will be removed from the All cookies list...")
        ' Nothing is deleted unless the user answers Yes.
        If MsgBox(sw.ToString, MsgBoxStyle.YesNo, "Delete Selected cookies") = MsgBoxResult.Yes Then
            deleteSelectedCookies(chkCookiesList)

        End If
    End Sub

    Private Sub chkSaveCookies_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles chkSaveCookies.DragDrop
        SamHistoryWiper.logDebug.WriteLine("DragDrop started... for chkSavecookies...")
        If TypeOf sender Is CheckedListBox Then
            Dim list1 As CheckedListBox = CType(sender, CheckedListBox)
            ' The dragged object is the String a MouseDown handler passed to DoDragDrop, so it is
            ' read back in the Text format. This moves that one entry, then also moves every
            ' checked entry through addCheckItemsTo.
            If Not chkSaveCookies.Items.Contains(e.Data.GetData("Text")) Then
                chkSaveCookies.Items.Add(e.Data.GetData("Text"))
                chkCookiesList.Items.Remove(e.Data.GetData("Text"))
            End If
            'add all checked items 
            addCheckItemsTo(chkCookiesList, chkSaveCookies)

        End If

    End Sub
    Private Sub chkSaveCookies_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles chkSaveCookies.DragEnter
        SamHistoryWiper.logDebug.WriteLine("Drag enter for chksaveCookies....")
        ' Setting a Move effect on enter is what lets the drop fire; with no effect set, the
        ' DragDrop event is not raised.
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub chkCookiesList_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles chkCookiesList.DragEnter
        SamHistoryWiper.logDebug.WriteLine("Drag started... for chkCookiesList...")
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub chkCookiesList_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles chkCookiesList.GiveFeedback

    End Sub
    Private Sub chkCookiesList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkCookiesList.MouseDown
        ' Drags start only after the toolbar's drag drop toggle; otherwise clicks keep their
        ' normal checking behaviour.
        If Not enableDrop Then Exit Sub
        Dim p As New Point(e.X, e.Y)
        Dim index As Integer
        Dim clb As CheckedListBox
        clb = CType(sender, CheckedListBox)
        ' IndexFromPoint returns -1 when no item lies under the pointer, for example below the
        ' last item, hence the check.
        index = clb.IndexFromPoint(p)

        If (index >= 0) Then
            clb.DoDragDrop(clb.Items(index), DragDropEffects.All)
        End If
    End Sub
    ''' <summary>
    ''' Mirrors chkSaveCookies_DragDrop: it moves the dropped entry, and all checked retain entries,
    ''' back into the left list.
    ''' </summary>
    Private Sub chkCookiesList_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles chkCookiesList.DragDrop
        If TypeOf sender Is CheckedListBox Then
            Dim list1 As CheckedListBox = CType(sender, CheckedListBox)
            If Not chkCookiesList.Items.Contains(e.Data.GetData("Text")) Then
                chkCookiesList.Items.Add(e.Data.GetData("Text"))
                chkSaveCookies.Items.Remove(e.Data.GetData("Text"))
            End If
            'add all checked items 
            addCheckItemsTo(chkSaveCookies, chkCookiesList)
        End If
    End Sub
    Private Sub ImgButSave_Click()
        ' In trial mode after lockdown, answering Yes starts the purchase and then still posts the
        ' list; answering No posts nothing.
        If SamHistoryWiper.TrialMode And SamHistoryWiper.isLockDownStarted() Then
            If MsgBox(SamHistoryWiper.getTrialMessage(), MsgBoxStyle.YesNo, "Feature available only in purchase version") = MsgBoxResult.Yes Then
                SamHistoryWiper.purchase()
            Else
                Exit Sub
            End If

        End If
        RaiseEvent ListPostedEvent(Me, chkSaveCookies.Items)
    End Sub
    Private Sub chkSaveCookies_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkSaveCookies.MouseDown
        If Not enableDrop Then Exit Sub

        Dim p As New Point(e.X, e.Y)
        Dim index As Integer
        Dim clb As CheckedListBox
        clb = CType(sender, CheckedListBox)
        index = clb.IndexFromPoint(p)

        If (index >= 0) Then
            clb.DoDragDrop(clb.Items(index), DragDropEffects.All)
        End If
    End Sub
    Private Sub CookieManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Returns True only when an index.dat entry was found and the event raised. No entries, a
    ''' Nothing result or any exception gives False, and an exception is logged.
    ''' </summary>
    Protected Function askToCleanIndex() As Boolean
        Dim b As Boolean = False
        Try
            Dim cm As New clsWiper
            Dim cookies() As String = cm.getCookies(True)

            If Not IsNothing(cookies) Then
                For Each c As String In cookies

                    If c.EndsWith("index.dat") Then
                        RaiseEvent ScheduleCookieIndexCleanUp(c)
                        b = True
                        SamHistoryWiper.logDebug.WriteLine("in askToCleanIndex, cookie clean scheduled " & c)
                        ' Stops at the first match, so the event fires once.
                        Exit For

                    End If

                Next

            End If


        Catch ex As Exception
            SamHistoryWiper.logDebug.WriteLine("in askToCleanIndex... " & ex.ToString)
            b = False

        End Try
        Return b
    End Function

    ''' <summary>
    ''' Builds a fresh balloon on each call with a regular font, black text and a timeout of 20000,
    ''' and anchors it to the given control.
    ''' </summary>
    Public Sub showTip(ByVal msg As String, ByVal c As Control)
        Dim b As New BalloonHelp
        b.Font = New Font(b.Font, FontStyle.Regular)
        b.ForeColor = Color.Black
        b.Timeout = 20000
        b.EnableTimeout = True
        b.Text = msg
        b.Caption = "Tip"
        b.ShowBalloon(c)
    End Sub
    Private Sub CookieManager_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseHover
        ' A Static local keeps its value across calls for this instance, so the resize tip appears
        ' on the first hover only.
        Static s As Boolean = False
        If Not s Then
            Dim msg As New StringWriter
            msg.WriteLine("Use your mouse pointer to resize the two panels")
            msg.WriteLine("Point your mouse here and drag to the right or to the left")
            msg.WriteLine("To resize and view more or either Cookie panales")
            showTip(msg.ToString, Me.Splitter1)
            s = True
        End If
    End Sub
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Dispatch is by the lowercased button caption, so changing a button's Text without
        ' changing the matching Case disables that action.
        Dim bName As String = LCase(e.Button.Text)
        Select Case bName
            Case "save"
                If SamHistoryWiper.TrialMode And SamHistoryWiper.isLockDownStarted() Then
                    If MsgBox(SamHistoryWiper.getTrialMessage(), MsgBoxStyle.YesNo, "Feature available only in purchase version") = MsgBoxResult.Yes Then
                        SamHistoryWiper.purchase()
                    Else
                        Exit Sub
                    End If
                End If
                RaiseEvent ListPostedEvent(Me, chkSaveCookies.Items)
            Case "clean index.dat"
                ' Scheduling needs that service to be present. After a successful request the
                ' button is disabled, so cleanup is requested only once per window.
                If SamHistoryWiper.checkService("Easy SpaceGuard Service") Then
                    If askToCleanIndex() Then
                        LblMsg.Text = "Index.dat for the cookies folder is scheduled for clean up by the Easy spaceguard service"
                        e.Button.Enabled = False
                    Else
                        LblMsg.Text = "Unable to schedule cleaning of index.dat... not found..."
                    End If
                Else
                    LblMsg.Text = "Easy SpaceGuard Service not installed, can not schedule cleaning."

                End If

            Case "drag drop"
                ' Each toggle inverts both lists and the flag, so they stay equal only if they
                ' start equal.
                chkCookiesList.AllowDrop = Not chkCookiesList.AllowDrop
                chkSaveCookies.AllowDrop = Not chkSaveCookies.AllowDrop
                enableDrop = Not enableDrop
                If enableDrop Then
                    LblMsg.Text = "When Drag and drop is enabled, please double click to select a cookie"

                Else
                    LblMsg.Text = "Single click to select cookies, then click on the right arrow"
                End If

            Case "undock"
                RaiseEvent UnDockRequested(Me, e.Button)

            Case "close"
                RaiseEvent closing(Me, chkSaveCookies.Items)

        End Select
    End Sub


    Private Sub chkCookiesList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCookiesList.SelectedIndexChanged
        ' CStr of a Nothing selection yields an empty string, so the label clears when no item is
        ' selected.
        LblMsg.Text = CStr(chkCookiesList.SelectedItem)
    End Sub

    Private Sub chkSaveCookies_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveCookies.SelectedIndexChanged
        LblMsg.Text = CStr(chkSaveCookies.SelectedItem)
    End Sub


    Private Sub pnCaption_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnCaption.GotFocus
        ' The caption highlight follows both keyboard focus and mouse presence, so whichever event
        ' came last decides it.
        pnCaption.Active = True
    End Sub

    Private Sub pnCaption_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnCaption.LostFocus
        pnCaption.Active = False
    End Sub

    Private Sub CookieManager_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        pnCaption.Active = True

    End Sub


    Private Sub CookieManager_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        pnCaption.Active = False
    End Sub

    ''' <summary>
    ''' Lets the host close the window; it raises the same event as the toolbar close button, with
    ''' the retain list, so the host can keep it.
    ''' </summary>
    Public Sub closeRequested() Implements iDockable.closeRequested
        RaiseEvent closing(Me, chkSaveCookies.Items)
    End Sub

    Public Overloads Function getTitle() As String Implements iDockable.getTitle
        Return "SpaceGuard's Cookie Manager Tool"

    End Function

End Class
