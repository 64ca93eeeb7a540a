Imports System
Imports System.Management                          'needed for the wmi bits

Imports Microsoft.Win32


Public Class SystemManagementTool


#Region " WMI Methods "

    ''' <summary>
    ''' Return the os platform 64/32 bit
    ''' </summary>
    ''' <returns>32 or  64</returns>
    ''' <remarks>Use this function because Environment.Is64Bit property return system's call. 
    ''' It'll return true for both Wow64 and 64bit application.</remarks>
    Function getOsPlatformBit() As Integer
        Dim PlatformBit As Integer = 0
        Try
            Dim query As String = "SELECT * FROM Win32_Processor"
            Dim myWMIQuery As New ManagementObjectSearcher(query)
            Dim moItem As ManagementObject

            For Each moItem In myWMIQuery.Get
                If TypeOf moItem.Properties("AddressWidth").Value Is Integer Then
                    PlatformBit = moItem.Properties("AddressWidth").Value
                    Exit For
                ElseIf IsNumeric(moItem.Properties("AddressWidth").Value.ToString) Then
                    PlatformBit = moItem.Properties("AddressWidth").Value.ToString
                    Exit For
                End If
            Next
        Catch e As Exception

        End Try

        Return PlatformBit
    End Function

    Function isPlatform64bit() As Boolean
        Return getOsPlatformBit() = 64
    End Function

#End Region

End Class
