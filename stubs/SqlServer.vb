' Stand-in for SQL Server, which can't be had here: a TDS listener on 127.0.0.1 for SqlClient.
' It accepts the pre-login (no encryption) and any login, and runs each SQL batch in a SQLite
' database file (Mono.Data.Sqlite) inside the transaction the client begins, commits or rolls
' back. A failing statement comes back as a SQL error. Batches run as statements: no result sets.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Mono.Data.Sqlite

Namespace StubServers

    Public Class SqlServer
        Inherits LoopbackServer

        ' TDS packet types and tokens used here.
        Private Const SqlBatch As Byte = 1, Login7 As Byte = 16, PreLogin As Byte = 18, TransactionManager As Byte = 14, Reply As Byte = 4
        Private Const EnvChangeToken As Byte = &HE3, LoginAckToken As Byte = &HAD, DoneToken As Byte = &HFD, ErrorToken As Byte = &HAA
        Private Const DoneCount As UShort = &H10, DoneError As UShort = &H2
        Private Const BeginTransaction As UShort = 5, CommitTransaction As UShort = 7, RollbackTransaction As UShort = 8

        Private ReadOnly database As String
        Private nextTransaction As Long = 0

        Public Sub New(ByVal port As Integer, ByVal databaseFile As String)
            MyBase.New(port)
            database = databaseFile
        End Sub

        ''' <summary>One client connection: its own SQLite connection and open transaction.</summary>
        Protected Overrides Sub serve(ByVal client As TcpClient)
            Using db As New SqliteConnection("Data Source=" & database & ";Version=3;")
                db.Open()
                Dim tx As SqliteTransaction = Nothing
                Dim txId As Long = 0
                Dim s As NetworkStream = client.GetStream()
                Try
                    Do
                        Dim type As Byte
                        Dim payload As Byte() = readMessage(s, type)
                        If payload Is Nothing Then Exit Do
                        Dim answer As New MemoryStream
                        Select Case type
                            Case PreLogin
                                writePreLogin(answer)
                            Case Login7
                                writeLoginAck(answer)
                            Case TransactionManager
                                Dim pos As Integer = BitConverter.ToInt32(payload, 0)
                                ' Save-point and other transaction-manager requests match no case,
                                ' so they get only the DONE below and leave the SQLite transaction
                                ' as it was.
                                Select Case BitConverter.ToUInt16(payload, pos)
                                    Case BeginTransaction
                                        tx = db.BeginTransaction()
                                        txId = Interlocked.Increment(nextTransaction)
                                        writeEnvChange(answer, 8, BitConverter.GetBytes(txId), New Byte() {})
                                    Case CommitTransaction
                                        tx.Commit()
                                        tx = Nothing
                                        writeEnvChange(answer, 9, New Byte() {}, BitConverter.GetBytes(txId))
                                    Case RollbackTransaction
                                        tx.Rollback()
                                        tx = Nothing
                                        writeEnvChange(answer, 10, New Byte() {}, BitConverter.GetBytes(txId))
                                End Select
                                writeDone(answer, 0, 0)
                            Case SqlBatch
                                Dim pos As Integer = BitConverter.ToInt32(payload, 0)
                                Dim sql As String = Encoding.Unicode.GetString(payload, pos, payload.Length - pos)
                                Try
                                    ' The batch text goes to SQLite unchanged, so T-SQL that
                                    ' SQLite's dialect does not accept fails here, where SQL
                                    ' Server would run it.
                                    Using cmd As New SqliteCommand(sql, db, tx)
                                        writeDone(answer, DoneCount, cmd.ExecuteNonQuery())
                                    End Using
                                Catch ex As SqliteException
                                    writeError(answer, ex.Message)
                                    writeDone(answer, DoneError, 0)
                                End Try
                            Case Else
                                ' RPC requests, which SqlClient sends for commands with parameters
                                ' and for stored-procedure calls, land here and get an error,
                                ' where SQL Server would run them.
                                writeError(answer, "Request type " & type & " is not supported by this stand-in.")
                                writeDone(answer, DoneError, 0)
                        End Select
                        writeMessage(s, answer.ToArray())
                    Loop
                Catch ex As IOException
                Finally
                    If tx IsNot Nothing Then tx.Rollback()
                End Try
            End Using
        End Sub

        ''' <summary>Reads the packets of one message; Nothing when the client has gone.</summary>
        Private Shared Function readMessage(ByVal s As Stream, ByRef type As Byte) As Byte()
            Dim message As New MemoryStream
            Do
                Dim header As Byte() = readExactly(s, 8)
                If header Is Nothing Then Return Nothing
                type = header(0)
                Dim body As Byte() = readExactly(s, (CInt(header(2)) << 8 Or header(3)) - 8)
                If body Is Nothing Then Return Nothing
                message.Write(body, 0, body.Length)
                If (header(1) And 1) = 1 Then Return message.ToArray()
            Loop
        End Function

        Private Shared Function readExactly(ByVal s As Stream, ByVal count As Integer) As Byte()
            Dim buffer(count - 1) As Byte
            Dim got As Integer = 0
            While got < count
                Dim n As Integer = s.Read(buffer, got, count - got)
                If n = 0 Then Return Nothing
                got += n
            End While
            Return buffer
        End Function

        ''' <summary>Sends a reply in packets of at most 4096 bytes, the last marked end of message.</summary>
        Private Shared Sub writeMessage(ByVal s As Stream, ByVal data As Byte())
            Dim offset As Integer = 0
            Dim packet As Byte = 1
            Do
                Dim size As Integer = Math.Min(4096 - 8, data.Length - offset)
                Dim last As Boolean = offset + size = data.Length
                Dim header As Byte() = {Reply, If(last, 1, 0), CByte((size + 8) >> 8), CByte((size + 8) And &HFF), 0, 51, packet, 0}
                s.Write(header, 0, 8)
                s.Write(data, offset, size)
                offset += size
                packet = CByte((packet + 1) And &HFF)
                If last Then Exit Do
            Loop
        End Sub

        ''' <summary>Version, no encryption, no instance, no thread id, no MARS.</summary>
        Private Shared Sub writePreLogin(ByVal m As Stream)
            Dim options As Byte(,) = {{0, 6}, {1, 1}, {2, 1}, {3, 0}, {4, 1}}
            Dim offset As Integer = 5 * 5 + 1
            For i As Integer = 0 To 4
                m.Write(New Byte() {options(i, 0), 0, CByte(offset), 0, options(i, 1)}, 0, 5)
                offset += options(i, 1)
            Next
            m.WriteByte(&HFF)
            m.Write(New Byte() {14, 0, 0, 0, 0, 0, 2, 0, 0}, 0, 9)
        End Sub

        Private Shared Sub writeBVarchar(ByVal m As Stream, ByVal text As String)
            m.WriteByte(CByte(text.Length))
            Dim b As Byte() = Encoding.Unicode.GetBytes(text)
            m.Write(b, 0, b.Length)
        End Sub

        Private Shared Sub writeToken(ByVal m As Stream, ByVal token As Byte, ByVal body As MemoryStream)
            m.WriteByte(token)
            m.Write(BitConverter.GetBytes(CUShort(body.Length)), 0, 2)
            body.WriteTo(m)
        End Sub

        Private Shared Sub writeLoginAck(ByVal m As Stream)
            Dim env As New MemoryStream
            env.WriteByte(1)
            ' The session always reports master, whatever database the login named, where SQL
            ' Server switches to the database the login asks for.
            writeBVarchar(env, "master")
            writeBVarchar(env, "master")
            writeToken(m, EnvChangeToken, env)
            Dim collation As New MemoryStream
            collation.WriteByte(7)
            collation.WriteByte(5)
            collation.Write(New Byte() {9, 4, &HD0, 0, &H34}, 0, 5)
            collation.WriteByte(0)
            writeToken(m, EnvChangeToken, collation)
            Dim ack As New MemoryStream
            ack.WriteByte(1)
            ack.Write(New Byte() {&H74, 0, 0, 4}, 0, 4)
            writeBVarchar(ack, "SQLite stand-in")
            ack.Write(New Byte() {1, 0, 0, 0}, 0, 4)
            writeToken(m, LoginAckToken, ack)
            writeDone(m, 0, 0)
        End Sub

        Private Shared Sub writeEnvChange(ByVal m As Stream, ByVal type As Byte, ByVal newValue As Byte(), ByVal oldValue As Byte())
            Dim env As New MemoryStream
            env.WriteByte(type)
            env.WriteByte(CByte(newValue.Length))
            env.Write(newValue, 0, newValue.Length)
            env.WriteByte(CByte(oldValue.Length))
            env.Write(oldValue, 0, oldValue.Length)
            writeToken(m, EnvChangeToken, env)
        End Sub

        Private Shared Sub writeError(ByVal m As Stream, ByVal message As String)
            Dim err As New MemoryStream
            ' Every failure carries this one fixed error number and severity, whatever SQLite
            ' reported, so code that tests SqlException.Number sees the same value for all errors;
            ' SQL Server gives each error its own number.
            err.Write(BitConverter.GetBytes(50000), 0, 4)
            err.WriteByte(1)
            err.WriteByte(16)
            err.Write(BitConverter.GetBytes(CUShort(message.Length)), 0, 2)
            Dim text As Byte() = Encoding.Unicode.GetBytes(message)
            err.Write(text, 0, text.Length)
            writeBVarchar(err, "stand-in")
            writeBVarchar(err, "")
            err.Write(BitConverter.GetBytes(1), 0, 4)
            writeToken(m, ErrorToken, err)
        End Sub

        Private Shared Sub writeDone(ByVal m As Stream, ByVal status As UShort, ByVal rows As Long)
            m.WriteByte(DoneToken)
            m.Write(BitConverter.GetBytes(status), 0, 2)
            m.Write(New Byte() {0, 0}, 0, 2)
            m.Write(BitConverter.GetBytes(rows), 0, 8)
        End Sub
    End Class

End Namespace
