Public Class ctlCleanUpSpecific
    Inherits System.Windows.Forms.UserControl
    Implements Ievent

    ''' <summary>
    ''' One table is kept for the life of the control and the same instance goes to every
    ''' ItemClicked handler, so it builds up BrowserID, the last EventID and the last FeatureID.
    ''' </summary>
    Private cleanTable As Hashtable
    Dim theButton As System.Windows.Forms.Button = Nothing
    Public Event ItemClicked(ByVal sender As Object, htCleanOptions As System.Collections.Hashtable) Implements Ievent.ItemClicked
    Public Event eventOccured(ByVal sender As Object, ID As String) Implements Ievent.eventOccured
    Public Event eventHideToOccured(ByVal sender As Object, actionID As String) Implements Ievent.eventHideToOccured

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        Me.cleanTable = New Collections.Hashtable
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Chaining to New() first creates the table, so BrowserID can be added; it is added only here
    ''' and stays in every table raised later.
    ''' </summary>
    Sub New(BrowserID As String, Optional butControl As Button = Nothing)
        Me.New()
        Me.cleanTable.Add("BrowserID", BrowserID)

        PaneCaption1.Text = BrowserID + " Clean Specific"

        LabMsg.Text = "This feature gives you more control over the specific browser area to clean."
        theButton = butControl
        ' The image is copied only when a button was given; if the copy throws, the error is
        ' dropped and the picture box keeps its designer image.
        If Not IsNothing(butControl) Then
            Try
                PictureBox1.Image = butControl.Image
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub butCache_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCache.Click
        ' Hashtable.Add throws on a duplicate key, so the old EventID is removed first; clicking
        ' Cache then Cookies leaves EventID as "Cookies".
        If Me.cleanTable.ContainsKey("EventID") Then
            Me.cleanTable.Remove("EventID")
        End If
        Me.cleanTable.Add("EventID", "Cache")
        ' eventOccured carries only the action name and fires before ItemClicked, which sends the
        ' whole table.
        RaiseEvent eventOccured(Me, "Cache")
        RaiseEvent ItemClicked(Me, Me.cleanTable)

    End Sub
    Private Sub butCookies_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCookies.Click
        If Me.cleanTable.ContainsKey("EventID") Then
            Me.cleanTable.Remove("EventID")
        End If
        Me.cleanTable.Add("EventID", "Cookies")
        RaiseEvent eventOccured(Me, "Cookies")
        RaiseEvent ItemClicked(Me, Me.cleanTable)

    End Sub
    Private Sub ButHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButHistory.Click
        If Me.cleanTable.ContainsKey("EventID") Then
            Me.cleanTable.Remove("EventID")
        End If
        Me.cleanTable.Add("EventID", "History")
        RaiseEvent eventOccured(Me, "History")
        RaiseEvent ItemClicked(Me, Me.cleanTable)
    End Sub

    ''' <summary>
    ''' The checkbox stores its Boolean under FeatureID and raises only ItemClicked, not
    ''' eventOccured; any EventID from an earlier click stays in the table.
    ''' </summary>
    Private Sub chkDisable_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDisable.CheckedChanged
        If Me.cleanTable.ContainsKey("FeatureID") Then
            Me.cleanTable.Remove("FeatureID")
        End If
        Me.cleanTable.Add("FeatureID", Me.chkDisable.Checked)
        RaiseEvent ItemClicked(Me, Me.cleanTable)
    End Sub

    ''' <summary>
    ''' Same remove-then-add pattern as the other buttons, with "CleanAll" as the action.
    ''' </summary>
    Private Sub ButCleanAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButCleanAll.Click
        If Me.cleanTable.ContainsKey("EventID") Then
            Me.cleanTable.Remove("EventID")
        End If
        Me.cleanTable.Add("EventID", "CleanAll")
        RaiseEvent eventOccured(Me, "CleanAll")
        RaiseEvent ItemClicked(Me, Me.cleanTable)
    End Sub

    ''' <summary>
    ''' Returns the button given to the constructor, or Nothing if none was passed.
    ''' </summary>
    Public Function getButton() As System.Windows.Forms.Button
        Return theButton
    End Function
End Class

Public Class CtlListview
    Inherits System.Windows.Forms.ListView

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()


        'Add any initialization after the InitializeComponent() call
    End Sub

    Protected Overrides Sub OnHandleDestroyed(ByVal e As System.EventArgs)

        Try
            ' The items are emptied as the native handle is destroyed for good, so the list holds
            ' nothing once it is closed; a handle recreated for a property change keeps them.
            If Not Me.RecreatingHandle AndAlso Me.Items.Count > 0 Then
                Me.Items.Clear()
            End If
            ' The base handler runs after the clear, and it shares the Try block, so an exception
            ' from it is dropped as well.
            MyBase.OnHandleDestroyed(e)
        Catch ex As Exception

        End Try

    End Sub

End Class
