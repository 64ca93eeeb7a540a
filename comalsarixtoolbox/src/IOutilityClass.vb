Imports System.Xml
Imports System.Xml.Serialization
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
''' <summary>
''' Writes objects to files or streams with BinaryFormatter or XmlSerializer and reads them back;
''' each filename overload opens the file and hands it to the matching stream overload or reader.
''' </summary>
Public Class IOutilityClass
    Public Sub SaveToBinary(ByVal filename As String, ByVal theType As Type, ByVal obj As Object)
        ' FileMode.Create truncates an existing file, and the stream overload closes fs in its
        ' Finally, so the file is released even when serialization fails.
        Dim fs As New FileStream(filename, FileMode.Create)
        SaveToBinary(fs, theType, obj)
    End Sub

    ''' <summary>
    ''' Closes the caller's stream in every case, so fs cannot be reused afterwards; a
    ''' SerializationException is logged and then rethrown.
    ''' </summary>
    Public Sub SaveToBinary(ByVal fs As FileStream, ByVal theType As Type, ByVal obj As Object)

        Dim bf As New BinaryFormatter()

        Try
            writeLog("Serializing object...")
            bf.Serialize(fs, obj)
            writeLog("Done serializing object.")
        Catch ex As SerializationException
            writeLog("Failed to serialize. Reason: " & ex.Message)
            Throw
        Finally
            fs.Close()
        End Try
    End Sub

    Public Sub saveToXml(ByVal filename As String, ByVal myType As Type, ByVal nItem As Object, Optional ByVal extraTypes() As Type = Nothing)
        Dim fs As New FileStream(filename, FileMode.Create)
        saveToXml(fs, myType, nItem, extraTypes)
    End Sub


    Public Sub saveToXml(ByVal fs As Stream, ByVal myType As Type, ByVal nItem As Object, Optional ByVal extraTypes() As Type = Nothing)

        Dim xs As XmlSerializer

        ' extraTypes names further types the serializer must know, such as derived classes held in
        ' base-typed members; Nothing means only myType is known.
        If IsNothing(extraTypes) Then
            xs = New XmlSerializer(myType)
        Else
            xs = New XmlSerializer(myType, extraTypes)   'Example with added type
        End If

        ' Disposing the StreamWriter also closes fs, so callers must not use the stream after this
        ' returns.
        Using writer As New StreamWriter(fs)
            writeLog("Serializing " & nItem.ToString)
            xs.Serialize(writer, nItem)
            writeLog("Closing serializer stream")
            writer.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Returns Nothing when the file is missing, unreadable or doesn't match theType, because every
    ''' exception is caught; callers must test for Nothing before casting.
    ''' </summary>
    Function getDataFromXml(ByVal filename As String, ByVal theType As Type, Optional ByVal extraTypes() As Type = Nothing) As Object
        Dim ret As Object = Nothing

        Try
            Dim xs As XmlSerializer

            If IsNothing(extraTypes) Then
                xs = New XmlSerializer(theType)
            Else
                xs = New XmlSerializer(theType, extraTypes)   'Example with added type
            End If
            Dim xrs As New XmlReaderSettings
            ' With CheckCharacters off, characters outside the XML range are not rejected;
            ' comments and whitespace are skipped.
            xrs.CheckCharacters = False
            xrs.IgnoreComments = True
            xrs.IgnoreWhitespace = True
            Using reader As XmlReader = XmlReader.Create(filename, xrs)

                ret = xs.Deserialize(reader)


                reader.Close()
            End Using


        Catch ex As Exception

        End Try

        Return ret
    End Function

    Function getDataFromXml(ByVal fStream As Stream, ByVal theType As Type, Optional ByVal extraTypes() As Type = Nothing) As Object
        Dim ret As Object = Nothing

        Try
            Dim xs As XmlSerializer

            If IsNothing(extraTypes) Then
                xs = New XmlSerializer(theType)
            Else
                xs = New XmlSerializer(theType, extraTypes)   'Example with added type
            End If
            Dim xrs As New XmlReaderSettings
            xrs.CheckCharacters = False
            xrs.IgnoreComments = True
            xrs.IgnoreWhitespace = True
            Dim reader As XmlReader = XmlReader.Create(fStream, xrs)

            ret = xs.Deserialize(reader)


            ' CloseInput keeps its default of False, so closing the reader leaves fStream open and
            ' still owned by the caller.
            reader.Close()


        Catch ex As Exception

        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Only SerializationException is caught and yields Nothing; a missing file or other IO error
    ''' reaches the caller.
    ''' </summary>
    Public Function getFromBinary(ByVal filename As String) As Object

        Dim ret As Object = Nothing

        Try
            Using fs As New FileStream(filename, FileMode.Open)

                Dim bf As New BinaryFormatter()

                writeLog("Deserializing from stream filename: " & filename)
                ret = bf.Deserialize(fs)
                writeLog("Desrializing from stream completed.")

                fs.Close()
            End Using
        Catch ex As SerializationException
            writeLog("Failed to deserialize. Reason: " & ex.Message)
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Receives the progress and failure messages from the serialization methods; its body is
    ''' empty, so they produce no output.
    ''' </summary>
    Private Sub writeLog(ByVal msg As String)
    End Sub

End Class
