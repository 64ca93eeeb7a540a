''' <summary>
''' Raises the Ievent notifications with itself as sender and no event data, so a listener can react
''' to closing or hiding, and applies one background image to both itself and its main panel.
''' </summary>
Public Class ctlProgress
    Implements Ievent

    Private Sub ButHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RaiseEvent eventHideToOccured(Me, Nothing)
    End Sub

    Public Sub setClose()
        RaiseEvent eventOccured(Me, Nothing)
    End Sub

    Public Sub setBackgroundImage(ByVal img As Image)
        ' A Nothing image is ignored, so both current backgrounds stay as they were.
        If Not IsNothing(img) Then
            Me.BackgroundImage = img
            Me.mainTablePanel.BackgroundImage = img
        End If
    End Sub

    Public Event eventHideToOccured As Ievent.eventHideToOccuredEventHandler Implements Ievent.eventHideToOccured
    Public Event eventOccured As Ievent.eventOccuredEventHandler Implements Ievent.eventOccured
    Public Event ItemClicked As Ievent.ItemClickedEventHandler Implements Ievent.ItemClicked


End Class
