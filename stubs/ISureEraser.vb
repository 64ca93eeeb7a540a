' Stand-in for the interface of the outside SureEraser wiping library. Only the interface is
' here: the library's caller hands in an eraser that implements it.
Namespace SureEraser.com.cylemex.Eraser

    Public Interface ISureEraser
        Sub Wipe(ByVal fileName As String, ByVal deleteFolder As Boolean)
        Sub setEraserRepetition(ByVal repetition As Integer)
    End Interface

End Namespace
