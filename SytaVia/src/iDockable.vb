''' <summary>
''' A pane that can leave the main window for a FormUndockable and come back. Its host listens
''' to the three events and asks it to close through closeRequested.
''' </summary>
Public Interface iDockable
    Event UnDockRequested(ByVal sender As Object, ByVal obj As Object)
    Event closing(ByVal sender As Object, ByVal obj As Object)
    Event DockRequested(ByVal sender As Object, ByVal obj As Object)
    Sub setEnableStateOfDockButton(Optional ByVal enabled As Boolean = True)
    Sub closeRequested()
    Function getTitle() As String
End Interface
