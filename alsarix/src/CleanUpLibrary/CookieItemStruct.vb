' Serializable value type holding a cookie's ID, name, value, host, path and data as strings.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace CleanUpLibrary
<Serializable()> _
Public Structure CookieItemStruct
    Dim ID As String
    Dim Name As String
    Dim value As String
    Dim Host As String
    Dim Path As String
    Dim data As String
End Structure 'CookieItemStruct
End Namespace
