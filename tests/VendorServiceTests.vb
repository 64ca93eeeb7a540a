Imports System.Net
Imports System.Web.Services.Protocols
Imports SytaVia

''' <summary>The program's own calls to the vendor's web service, answered by its stand-in.</summary>
Public Class VendorServiceTests
    Implements IDisposable

    Private ReadOnly sb As New Sandbox
    Private ReadOnly outbox As String
    Private ReadOnly server As StubServers.VendorService

    Public Sub New()
        ' The shared logger is set before formSplash runs, so the logging it does goes to the
        ' sandbox.
        SamHistoryWiper.logDebug = sb.Log
        outbox = Path.Combine(sb.Base, "outbox.txt")
        ' Port 0 lets the system choose a free port, and Port is read after Start. The server
        ' writes the mail it receives to the outbox file.
        server = New StubServers.VendorService(0, outbox)
        server.Start()
        ' Every WebRequest in the process now goes through the local server, including the service
        ' client's SOAP calls.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & server.Port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Stop()
        sb.Dispose()
    End Sub

    <Fact>
    Public Sub InvalidSerialNoticeArrivesInTheOutbox()
        ' MessageBoxes answers any box validateSN shows, so the test does not block.
        Using boxes As New MessageBoxes, splash As New formSplash("Trial", "pub", "act", "ref", "http://store.example")
            splash.txtSerialNumber.Text = "ESG-1234-5678"
            splash.TxtFirstName.Text = "Jane"
            splash.TxtLastName.Text = "Doe"
            Assert.False(splash.validateSN())
        End Using
        ' The outbox is read after the form is disposed and validateSN has returned.
        Dim mail = File.ReadAllText(outbox)
        Assert.StartsWith("To: support@vendor.example" & vbLf & "From: test@vendor.example" & vbLf & "Subject: Jane: Invalid Serial Number | Easy Spaceguard" & vbLf, mail)
        Assert.Contains("User: Jane Doe entered invalid Serial Number ESG-1234-5678", mail)
        Assert.Contains("My appologies, I failed to validate your serial number.", mail)
    End Sub

    <Fact>
    Public Sub ServiceRefusesEverySerialAndFaultsOtherActions()
        Dim ws As New SytaVia.com.alsarix.web.Service1
        ' A result of 0 is a refusal. Any action the server does not handle comes back as a
        ' SoapException.
        Assert.Equal(0, ws.validateSNES("samid", "ESG-1234-5678", "Jane Doe", SamHistoryWiper.PublisherKey))
        Dim fault = Assert.Throws(Of SoapException)(Function() ws.getConfig("samid", "key"))
        Assert.Contains("Unknown action", fault.Message)
    End Sub
End Class
