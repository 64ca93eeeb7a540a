' Stand-in for the outside eSellerate billing and licence control (an ActiveX control that can't
' be had here). Every licence call refuses; a purchase answers unpaid unless a test's own call
' to setPaidForTest says otherwise.
Namespace ESELLERATECONTROL365Lib

    Public Class eSellerClass
        ''' <summary>Refusal of the activation calls: the serial number is not valid.</summary>
        Public Const InvalidSerial As Integer = -25001
        ''' <summary>The answer of a purchase that was not paid.</summary>
        Public Const Unpaid As Integer = -1

        Private Shared paid As Boolean = False

        Public Shared Sub setPaidForTest(ByVal isPaid As Boolean)
            paid = isPaid
        End Sub

        ''' <summary>Greater than 0 for a valid serial number; always 0 here.</summary>
        Public Function ValidateSerialNumber(ByVal serial As String, ByVal name As String, ByVal extra As String, ByVal publisherKey As String) As Integer
            Return 0
        End Function

        Public Function ValidateActivation(ByVal publisherID As String, ByVal activationID As String, ByVal serial As String) As Integer
            Return InvalidSerial
        End Function

        Public Function ActivateSerialNumber(ByVal publisherID As String, ByVal activationID As String, ByVal serial As String, ByVal flags As Integer) As Integer
            Return InvalidSerial
        End Function

        ''' <summary>0 when the purchase was paid.</summary>
        Public Function Purchase(ByVal publisherID As String, ByVal activationID As String) As Integer
            Return If(paid, 0, Unpaid)
        End Function
    End Class

End Namespace
