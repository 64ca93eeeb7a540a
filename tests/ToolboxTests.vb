Imports Microsoft.Win32
Imports com.alsarix.toolbox

Public Class ToolboxTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own sandbox, deleted in
    ''' Dispose.
    ''' </summary>
    Private ReadOnly sb As New Sandbox

    Public Sub Dispose() Implements IDisposable.Dispose
        sb.Dispose()
    End Sub

    <Fact>
    Public Sub EncryptionRoundTripsAndShortTextPassesThrough()
        Dim tool As New ClsTools
        Dim secret = tool.EncryptData("p4ssword")
        Assert.NotEqual("p4ssword", secret)
        Assert.Equal("p4ssword", tool.deCrypt(secret))
        ' A one-character input comes back unchanged rather than encrypted.
        Assert.Equal("x", tool.EncryptData("x"))
    End Sub

    <Fact>
    Public Sub HashIsMd5OfTheUnicodeTextInBase64()
        ' GenerateHash is Shared, and its output for "abc" is pinned to a fixed string.
        Assert.Equal("zhRzz4DGs/2o49/ABq3DFQ==", ClsTools.GenerateHash("abc"))
    End Sub

    <Fact>
    Public Sub AutoStartIsWrittenAndRemoved()
        Const run = "Software\Microsoft\Windows\CurrentVersion\Run"
        Dim tool As New ClsTools
        ' The value is named by the first argument and holds the command line. removeAutoStart
        ' deletes it, so GetValue then returns Nothing.
        tool.ApplyAutoStart("ToolboxTest", "/opt/app.exe /min", "ToolboxTest")
        Assert.Equal("/opt/app.exe /min", Registry.CurrentUser.OpenSubKey(run).GetValue("ToolboxTest"))
        tool.removeAutoStart("ToolboxTest")
        Assert.Null(Registry.CurrentUser.OpenSubKey(run).GetValue("ToolboxTest"))
    End Sub

    <Fact>
    Public Sub XmlAndBinaryRoundTripThroughFilesAndStreams()
        Dim io As New IOutilityClass
        Dim data As New List(Of String) From {"one", "two"}
        Dim xmlFile = Path.Combine(sb.Base, "a.xml"), binFile = Path.Combine(sb.Base, "a.bin")

        io.saveToXml(xmlFile, GetType(List(Of String)), data)
        Assert.Equal(data, io.getDataFromXml(xmlFile, GetType(List(Of String))))
        ' FileMode.Create truncates the file, so the stream overload rewrites it from empty.
        io.saveToXml(New FileStream(xmlFile, FileMode.Create), GetType(List(Of String)), data)
        Using fs As New FileStream(xmlFile, FileMode.Open)
            Assert.Equal(data, io.getDataFromXml(fs, GetType(List(Of String))))
        End Using

        io.SaveToBinary(binFile, GetType(List(Of String)), data)
        ' getFromBinary takes no type, yet still returns the saved list.
        Assert.Equal(data, io.getFromBinary(binFile))
        io.SaveToBinary(New FileStream(binFile, FileMode.Create), GetType(List(Of String)), New List(Of String) From {"three"})
        Assert.Equal({"three"}, io.getFromBinary(binFile))
        ' Reading a binary file as XML yields Nothing instead of throwing.
        Assert.Null(io.getDataFromXml(binFile, GetType(List(Of String))))
    End Sub

    <Fact>
    Public Sub PlatformBitIsZeroWithoutWmi()
        Dim tool As New SystemManagementTool
        Assert.Equal(0, tool.getOsPlatformBit())
        Assert.False(tool.isPlatform64bit())
    End Sub

    <Fact>
    Public Sub UpgradeDialogLoadsItsRtfAndReportsTheAnswer()
        Dim rtf = Path.Combine(sb.Base, "upgrade.rtf")
        File.WriteAllText(rtf, "{\rtf1\ansi A new version is ready.\par}")
        Using dlg As New FormUgradeDialog("Upgrade", rtf)
            Dim answers As New List(Of String)
            ' UserResponse fires once per click with the same text getResult then returns, so two
            ' clicks leave "yes" then "no".
            AddHandler dlg.UserResponse, Sub(r) answers.Add(r)
            Assert.Contains("A new version is ready.", Find(Of RichTextBox)(dlg, "richTxtMessage").Text)

            Click(Find(Of Button)(dlg, "ButYes"))
            Assert.Equal("yes", dlg.getResult)
            Click(Find(Of Button)(dlg, "ButNo"))
            Assert.Equal("no", dlg.getResult)
            Assert.Equal({"yes", "no"}, answers)
        End Using
    End Sub

    <Fact>
    Public Sub BasePanelExitButtonRaisesClosing()
        Using panel As New alsarix.ezBasePanel
            Dim closings = 0
            AddHandler panel.Closing, Sub(s, o) closings += 1
            Dim bar = Find(Of ToolBar)(panel, "ToolBarBase")
            ClickToolBar(bar, bar.Buttons(0))
            ' A button tagged "Other" must not raise Closing, so only the first button's click
            ' counts and the total stays 1.
            ClickToolBar(bar, New ToolBarButton With {.Tag = "Other"})
            Assert.Equal(1, closings)
        End Using
    End Sub
End Class
