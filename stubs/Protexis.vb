' Stand-in for the outside Protexis licence service: a licence server that can't be had here,
' so it refuses every serial number.
Namespace Protexis

    Public Class LicenseService
        Public Function ValidateSerialNumber(ByVal serial As String, ByVal firstName As String, ByVal lastName As String) As Boolean
            Return False
        End Function
    End Class

End Namespace
