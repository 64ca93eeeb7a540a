' Contract for a cleanup task that exposes its tree node, parent node name and UI panel, takes a
' message receiver and variables, runs through either executeTask overload, and reports outcomes
' through events.
Imports System.Windows.Forms
namespace CleanUpLibrary
Public Interface ICleanable

    Event TaskCompleted()
    ''' <summary>
    ''' Error and success events pass a message text plus the task size as a Long.
    ''' </summary>
    Event CleanErrorEvent(ByVal msg As String, ByVal taskSize As Long)
    Event CleanSuccessEvent(ByVal msg As String, ByVal taskSize As Long)

    Sub executeTask(ByVal taskID As String, ByVal obj As Object)
    Sub executeTask()
    Sub intializeVars(ByVal vars As Object)
    Function getParentNode() As String
    Function getNode() As TreeNode
    Function getUI() As ezBasePanel
    Sub setClient(ByVal client As iCleanUpMessageReceiver)
End Interface
End Namespace
