' Stand-in for the outside INI reader (Org.Mentalis.Files.IniReader) and for the
' ConfigLibrary IniReaderWriter built on it: plain managed reading and writing of
' "[section]" and "key=value" lines, names compared without case as Windows does.
Imports System.IO

Namespace SytaVia.Org.Mentalis.Files

    Public Class IniReader
        Private ReadOnly fileName As String
        Private mSection As String = ""

        Public Sub New(ByVal file As String)
            fileName = file
        End Sub

        ''' <summary>The section used when none is named.</summary>
        Public Property Section() As String
            Get
                Return mSection
            End Get
            Set(ByVal value As String)
                mSection = value
            End Set
        End Property

        Public Function ReadString(ByVal section As String, ByVal key As String, ByVal defVal As String) As String
            Dim lines As List(Of String) = readLines()
            Dim i As Integer = findKey(lines, section, key)
            If i < 0 Then Return defVal
            ' Quotes around a value are kept here, where Windows' GetPrivateProfileString strips a
            ' matching pair of quotes.
            Return lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim()
        End Function

        Public Sub Write(ByVal section As String, ByVal key As String, ByVal value As String)
            Dim lines As List(Of String) = readLines()
            Dim i As Integer = findKey(lines, section, key)
            If i >= 0 Then
                lines(i) = key & "=" & value
            Else
                Dim head As Integer = findSection(lines, section)
                If head < 0 Then
                    lines.Add("[" & section & "]")
                    lines.Add(key & "=" & value)
                Else
                    ' A new key goes directly under the section header, where
                    ' WritePrivateProfileString adds it after the section's last key.
                    lines.Insert(head + 1, key & "=" & value)
                End If
            End If
            File.WriteAllLines(fileName, lines.ToArray())
        End Sub

        Private Function readLines() As List(Of String)
            If Not File.Exists(fileName) Then Return New List(Of String)
            Return New List(Of String)(File.ReadAllLines(fileName))
        End Function

        Private Shared Function findSection(ByVal lines As List(Of String), ByVal section As String) As Integer
            For i As Integer = 0 To lines.Count - 1
                If String.Equals(lines(i).Trim(), "[" & section & "]", StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Private Shared Function findKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String) As Integer
            Dim i As Integer = findSection(lines, section)
            If i < 0 Then Return -1
            For i = i + 1 To lines.Count - 1
                Dim line As String = lines(i).Trim()
                If line.StartsWith("[") Then Exit For
                Dim eq As Integer = line.IndexOf("="c)
                If eq > 0 AndAlso String.Equals(line.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function
    End Class

End Namespace

Namespace ConfigLibrary.com.alsarix.library

    Public Class IniReaderWriter
        Inherits Global.SytaVia.Org.Mentalis.Files.IniReader

        Public Sub New(ByVal file As String)
            MyBase.New(file)
        End Sub
    End Class

End Namespace
