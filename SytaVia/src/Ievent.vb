''' <summary>
''' Events of the controls hosted in a frmPopup: a chosen item with its options, and the action
''' that closes or hides the popup.
''' </summary>
Public Interface Ievent
    Event ItemClicked(ByVal sender As Object, ByVal htCleanOptions As Hashtable)
    Event eventOccured(ByVal sender As Object, ByVal ID As String)
    Event eventHideToOccured(ByVal sender As Object, ByVal actionID As String)
End Interface
