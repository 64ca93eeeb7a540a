' Starts one of the server stand-ins from the command line:
'   mono stubs.exe vendor-service PORT OUTBOX-FILE
'   mono stubs.exe sql-server PORT SQLITE-FILE
Namespace StubServers

    Module Program
        Function Main(ByVal args() As String) As Integer
            If args.Length = 3 AndAlso args(0) = "vendor-service" Then
                Dim server As New VendorService(CInt(args(1)), args(2))
                server.Start()
                Console.WriteLine("vendor service stand-in on 127.0.0.1:" & server.Port)
            ElseIf args.Length = 3 AndAlso args(0) = "sql-server" Then
                Dim server As New SqlServer(CInt(args(1)), args(2))
                server.Start()
                Console.WriteLine("SQL Server stand-in on 127.0.0.1:" & server.Port)
            Else
                Console.Error.WriteLine("usage: stubs.exe vendor-service PORT OUTBOX-FILE | sql-server PORT SQLITE-FILE")
                Return 2
            End If
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
            Return 0
        End Function
    End Module

End Namespace
