' Callback contract through which cleanup tasks report status and per-item success or error
' messages, each carrying an id, text and any tag object.
namespace CleanUpLibrary
Public Interface iCleanUpMessageReceiver
    Structure StructCleanMessage
        Dim id As String
        Dim message As String
        Dim tag As Object
    End Structure

    Sub setEventStatus(ByVal sender As Object, ByVal status As Object)
    Sub LogErrorWhileCleanUp(ByVal sender As Object, ByVal message As StructCleanMessage)
    Sub LogSuccessCleanup(ByVal sender As Object, ByVal message As StructCleanMessage)
End Interface
End Namespace
