Imports System.Security.Cryptography
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.Serialization
Imports Microsoft.Win32


Public Class ClsTools
    Inherits MarshalByRefObject

    ''' <summary>
    ''' SImple encryption algorithm to encrypt database password
    ''' </summary>
    ''' <param name="sData">Word to be encrypted</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function EncryptData(ByVal sData As String) As String

        If (Len(sData) < 2) Then Return sData

        Try
            Dim oneCharacter As String
            Dim CryptChar As String
            Dim DataString As String = sData.Trim(vbNullChar)
            Dim backwards As String = StrReverse(DataString)
            Dim myBuilder As New Text.StringBuilder

            For i As Integer = 0 To Len(backwards) - 1
                oneCharacter = backwards.Substring(i, 1)
                CryptChar = Hex(Asc(oneCharacter) + 1)
                myBuilder.Append(CryptChar)
            Next
            Return myBuilder.ToString

        Catch ex As Exception
            Return sData
        End Try

    End Function

    ''' <summary>
    ''' A simple decryption algorithm
    ''' </summary>
    ''' <param name="sData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function deCrypt(ByVal sData As String) As String

        If (Len(sData) < 2) Then Return sData

        Try
            Dim myBuilder As New Text.StringBuilder
            Dim dataLength As Integer

            dataLength = Len(sData)
            For count As Integer = 0 To dataLength - 1 Step 2

                myBuilder.Append(Chr((Val("&H" & sData.Substring(count, 2))) - 1))

            Next
            Return StrReverse(myBuilder.ToString)
        Catch ex As Exception
            Return sData
        End Try

    End Function

    Public Sub ApplyAutoStart(ByVal keyName As String, ByVal execPath As String, ByVal productName As String)
        Dim rk As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        rk.SetValue(productName, execPath)
        rk.Close()
        rk = Nothing
    End Sub

    ''' <summary>
    ''' Removes this program from the windows startup
    ''' </summary>
    ''' <param name="keyName"></param>
    ''' <remarks></remarks>
    Public Sub removeAutoStart(ByVal keyName As String)
        Dim rKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        rKey.DeleteValue(keyName)
        rKey.Close()
        rKey = Nothing

    End Sub


    ''' <summary>
    ''' Generates a hash from a Unicode string using MD5, returning it as a Base64 string.
    ''' </summary>
    ''' <param name="SourceText">Source string</param>
    ''' <returns>Hash string</returns>
    Public Shared Function GenerateHash(ByVal SourceText As String) As String
        ' Convert the input string to a byte[]
        Dim ue As New Text.UnicodeEncoding()
        Dim ByteSourceText As Byte() = ue.GetBytes(SourceText)
        ' Create an MD5 hash of the input text
        Dim md5Provider As New MD5CryptoServiceProvider()
        Dim ByteHash As Byte() = md5Provider.ComputeHash(ByteSourceText)
        ' Convert the hash value to a Base64 string for use as a windows key
        Return Convert.ToBase64String(ByteHash)
    End Function

    ''' <summary>
    ''' Performs a MD5 Hash on data
    ''' </summary>
    ''' <param name="data">The array to be hashed</param>
    ''' <returns>16 bytes representing the MD5 hash value</returns>
    ''' <remarks></remarks>
    Public Shared Function MD5hash(ByVal data As Byte()) As Byte()
        Dim md5Provider As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
        Return md5Provider.ComputeHash(data)
    End Function

    ''' <summary>
    ''' Performs a MD5 Hash calculation on supplied data
    ''' </summary>
    ''' <param name="data">The data that will be hashed via MD5</param>
    ''' <returns>A base64 encoded string...</returns>
    ''' <remarks></remarks>
    Public Shared Function getStringMD5Hash(ByVal data As Byte()) As String
        Return Convert.ToBase64String(MD5hash(data))
    End Function
    ''' <summary>
    ''' Reads a file and returns the data as a byte array
    ''' </summary>
    ''' <param name="FilePath">The path of the file to be read</param>
    ''' <returns>Returns a byte array if successful or Nothing if error</returns>
    ''' <remarks></remarks>
    Public Shared Function ReadFile(ByVal FilePath As String) As Byte()
        Dim fs As System.IO.FileStream = Nothing
        Try

            fs = System.IO.File.Open(FilePath, FileMode.Open, FileAccess.Read)

            Dim length As Int64 = fs.Length()
            Dim data((length) - 1) As Byte

            fs.Read(data, 0, CInt(length))
            fs.Close()

            Return data
        Catch ex As Exception
            Throw New Exception("ReadFile Exception ", ex)
        Finally
            If fs IsNot Nothing Then fs.Close()
            fs = Nothing
        End Try

    End Function

    Public Shared Function createSystemRestorePoint(ByVal showMsg As Boolean) As Boolean
        Dim objSR As Object
        objSR = GetObject("winmgmts:\\.\root\default:Systemrestore")
        If objSR.createrestorepoint("Automatic Restore Point", 0, 100) = 0 Then
            If (showMsg) Then
                Dim msg As String = "New Restore Point successfully created." & Chr(13)
                msg &= "It is listed as: " & Chr(13)
                msg &= "Automatic Restore Point " & Now
                MsgBox(msg, MsgBoxStyle.Information, "Restore Point Set")
            End If
            Return True
        Else
            If (showMsg) Then
                MsgBox("Restore Point creation Failed!")
            End If
            Return False
        End If

    End Function

  
End Class
