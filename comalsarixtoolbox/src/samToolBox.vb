Imports System.IO

Namespace samToolBox

    ''' <summary>
    ''' The debug log: each line is appended to the file given when the log is created.
    ''' </summary>
    Public Class clsLog
        Private ReadOnly logFile As String

        Public Sub New(ByVal fileName As String)
            logFile = fileName
        End Sub

        Public Sub WriteLine(ByVal text As String)
            SyncLock Me
                File.AppendAllText(logFile, Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & text & Environment.NewLine)
            End SyncLock
        End Sub
    End Class

    ''' <summary>
    ''' Local serial number check. The algorithm that accepts a serial is not part of this
    ''' source, so every serial is refused.
    ''' </summary>
    Public Class clsNumero
        Public Function vNS(ByVal serial As String, ByVal firstName As String, ByVal lastName As String) As String
            Return "Invalid"
        End Function
    End Class

End Namespace
