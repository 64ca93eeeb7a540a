' The listening part the server stand-ins share: a TCP listener on 127.0.0.1 that serves each
' client on a background thread of its own.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Namespace StubServers

    Public MustInherit Class LoopbackServer
        Private ReadOnly listener As TcpListener

        ''' <summary>Port 0 takes a free port; Port tells which.</summary>
        Protected Sub New(ByVal port As Integer)
            listener = New TcpListener(IPAddress.Loopback, port)
        End Sub

        Public ReadOnly Property Port() As Integer
            Get
                Return CType(listener.LocalEndpoint, IPEndPoint).Port
            End Get
        End Property

        ''' <summary>Starts answering on a background thread.</summary>
        Public Sub Start()
            listener.Start()
            Dim t As New Thread(AddressOf acceptLoop) With {.IsBackground = True}
            t.Start()
        End Sub

        Public Sub [Stop]()
            listener.Stop()
        End Sub

        ''' <summary>Serves one client until it or the stand-in is done; the client is closed after.</summary>
        Protected MustOverride Sub serve(ByVal client As TcpClient)

        Private Sub acceptLoop()
            Try
                Do
                    Dim client As TcpClient = listener.AcceptTcpClient()
                    Dim t As New Thread(Sub()
                                            Using client
                                                Try
                                                    serve(client)
                                                Catch ex As IO.IOException
                                                End Try
                                            End Using
                                        End Sub) With {.IsBackground = True}
                    t.Start()
                Loop
            Catch ex As SocketException
            Catch ex As ObjectDisposedException
            End Try
        End Sub
    End Class

End Namespace
