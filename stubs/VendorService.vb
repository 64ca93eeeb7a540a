' Stand-in for the vendor's SOAP web service (Service1), which can't be had here: a small HTTP
' server on 127.0.0.1 answering the members the program calls. validateSNES always refuses, as a
' licence server here must; sendMail appends the mail to an outbox file and answers True; any
' other action gets a SOAP fault. The program reaches it through http_proxy.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Xml

Namespace StubServers

    Public Class VendorService
        Inherits LoopbackServer

        Public Const ServiceNamespace As String = "http://www.alsarix.com/alsarix/Service1"
        Private Const SoapNamespace As String = "http://schemas.xmlsoap.org/soap/envelope/"

        Private ReadOnly outbox As String

        Public Sub New(ByVal port As Integer, ByVal outboxFile As String)
            MyBase.New(port)
            outbox = outboxFile
        End Sub

        Private Shared Function readLine(ByVal s As Stream) As String
            Dim sb As New StringBuilder
            Do
                Dim b As Integer = s.ReadByte()
                If b < 0 OrElse b = 10 Then Exit Do
                If b <> 13 Then sb.Append(ChrW(b))
            Loop
            Return sb.ToString()
        End Function

        Protected Overrides Sub serve(ByVal client As TcpClient)
            Dim s As NetworkStream = client.GetStream()
            readLine(s)
            Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Do
                Dim line As String = readLine(s)
                If line = "" Then Exit Do
                Dim colon As Integer = line.IndexOf(":"c)
                If colon > 0 Then headers(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
            Loop
            If headers.ContainsKey("Expect") Then
                Dim cont As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                s.Write(cont, 0, cont.Length)
            End If
            Dim length As Integer = 0
            ' Only Content-Length sizes the body, so a request sent with chunked transfer encoding
            ' reads as empty here, where an HTTP/1.1 server must accept chunked bodies.
            If headers.ContainsKey("Content-Length") Then length = CInt(headers("Content-Length"))
            Dim body(length - 1) As Byte
            Dim got As Integer = 0
            While got < length
                Dim n As Integer = s.Read(body, got, length - got)
                If n = 0 Then Exit While
                got += n
            End While
            Dim action As String = ""
            If headers.ContainsKey("SOAPAction") Then action = headers("SOAPAction").Trim(""""c)

            Dim status As String = "200 OK"
            Dim answer As String
            Try
                answer = dispatch(action, Encoding.UTF8.GetString(body, 0, got))
            Catch ex As Exception
                status = "500 Internal Server Error"
                answer = "<soap:Fault><faultcode>soap:Client</faultcode><faultstring>" & System.Security.SecurityElement.Escape(ex.Message) & "</faultstring><detail /></soap:Fault>"
            End Try
            Dim xml As Byte() = Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""" & SoapNamespace & """><soap:Body>" & answer & "</soap:Body></soap:Envelope>")
            ' Each connection serves one request and then closes, as this header tells the client,
            ' where HTTP/1.1 keeps a connection open for further requests by default.
            Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: text/xml; charset=utf-8" & vbCrLf &
                                                         "Content-Length: " & xml.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            s.Write(head, 0, head.Length)
            s.Write(xml, 0, xml.Length)
        End Sub

        ''' <summary>Runs the action named by SOAPAction on the request's parameters.</summary>
        Private Function dispatch(ByVal action As String, ByVal request As String) As String
            Dim name As String = action.Substring(action.LastIndexOf("/"c) + 1)
            If action <> ServiceNamespace & "/" & name OrElse Not (name = "validateSNES" OrElse name = "sendMail") Then
                Throw New InvalidOperationException("Unknown action: " & action)
            End If
            Dim doc As New XmlDocument
            doc.LoadXml(request)
            Dim ns As New XmlNamespaceManager(doc.NameTable)
            ns.AddNamespace("soap", SoapNamespace)
            ns.AddNamespace("s", ServiceNamespace)
            Dim element As XmlNode = doc.SelectSingleNode("/soap:Envelope/soap:Body/s:" & name, ns)
            If element Is Nothing Then Throw New InvalidOperationException("No " & name & " element in the service's namespace")
            Dim param = Function(p As String) If(element.SelectSingleNode("s:" & p, ns)?.InnerText, "")
            Dim result As String = ""
            Select Case name
                Case "validateSNES"
                    result = "0"
                Case "sendMail"
                    SyncLock Me
                        File.AppendAllText(outbox, "To: " & param("sTo") & vbLf & "From: " & param("sFrom") & vbLf &
                                           "Subject: " & param("Subject") & vbLf & vbLf & param("Msg") & vbLf & "." & vbLf)
                    End SyncLock
                    result = "true"
            End Select
            Return "<" & name & "Response xmlns=""" & ServiceNamespace & """><" & name & "Result>" & result & "</" & name & "Result></" & name & "Response>"
        End Function
    End Class

End Namespace
