Imports Microsoft.Win32
Imports alsarix.CleanUpLibrary

Public Class WiperBaseTests
    Implements IDisposable

    Private ReadOnly sb As New Sandbox
    Private ReadOnly wiper As New clsWiper

    Public Sub New()
        ' The log is set before any call, so messages go to the sandbox's debug.log.
        wiper.setLog(sb.Log)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        sb.Dispose()
    End Sub

    <Fact>
    Public Sub ClearTempAndWindowsTempKeepTheExceptionList()
        Dim gone1 = Sandbox.MakeFile(Path.Combine(sb.Temp, "a.txt"))
        Dim gone2 = Sandbox.MakeFile(Path.Combine(sb.Temp, "sub", "b.txt"))
        Dim keep = Sandbox.MakeFile(Path.Combine(sb.Temp, "keep.txt"))
        ' Exception entries can be a full path (keep) or a bare file name ("bare.txt"), and both
        ' spare the file.
        Dim keepByName = Sandbox.MakeFile(Path.Combine(sb.Temp, "cookies\bare.txt"))
        ' cleanWindowsTemp removes *.tmp directly in windir and everything under windir\temp.
        ' x.ini does not match and stays.
        Dim winTmp = Sandbox.MakeFile(Path.Combine(sb.WinDir, "x.tmp"))
        Dim winOther = Sandbox.MakeFile(Path.Combine(sb.WinDir, "x.ini"))
        Dim winTemp = Sandbox.MakeFile(Path.Combine(sb.WinDir, "temp", "y.log"))
        wiper.add(keep)
        wiper.add("bare.txt")

        wiper.clearTemp()
        wiper.cleanWindowsTemp()

        ' Emptied subfolders are removed as well as their files.
        Assert.False(File.Exists(gone1) OrElse File.Exists(gone2) OrElse Directory.Exists(Path.Combine(sb.Temp, "sub")))
        Assert.True(File.Exists(keep) AndAlso File.Exists(keepByName))
        Assert.False(File.Exists(winTmp) OrElse File.Exists(winTemp))
        Assert.True(File.Exists(winOther))
    End Sub

    <Fact>
    Public Sub AgeLimitKeepsNewFilesAndTakesOldOnes()
        Dim fresh = Sandbox.MakeFile(Path.Combine(sb.Temp, "new.txt"))
        ' A file made moments ago is younger than the two-day limit and survives.
        wiper.setNumOfDayOld(TimeSpan.FromDays(2))
        wiper.clearTemp()
        Assert.True(File.Exists(fresh))

        ' With access time as the measure, an access five days ago is older than two days, so the
        ' file goes. Under the default measure it still counted as new.
        File.SetLastAccessTime(fresh, Date.Now.AddDays(-5))
        wiper.setAccessTimeMeasurement(True)
        wiper.clearTemp()
        Assert.False(File.Exists(fresh))
    End Sub

    <Fact>
    Public Sub DirSizeSkipsIndexDatAndHonoursPatternAndRecursion()
        Dim dir = Path.Combine(sb.Base, "sizes")
        Sandbox.MakeFile(Path.Combine(dir, "a.txt"), 100)
        Sandbox.MakeFile(Path.Combine(dir, "b.bin"), 20)
        Sandbox.MakeFile(Path.Combine(dir, "index.dat"), 500)
        Sandbox.MakeFile(Path.Combine(dir, "sub", "c.txt"), 7)

        ' 100 + 20 + 7 = 127. index.dat's 500 bytes are left out, and subfolders count by default.
        Assert.Equal(127L, wiper.getDirSize(dir))
        ' Only a.txt's 100 bytes match. With True, sub\c.txt's 7 bytes are not counted.
        Assert.Equal(100L, wiper.getDirSize(dir, "*.txt", True))
        ' A missing folder gives 0 rather than an error.
        Assert.Equal(0L, wiper.getDirSize(Path.Combine(sb.Base, "missing")))
    End Sub

    <Fact>
    Public Sub RunHistoryListsRunMruEntries()
        Const key = "Software\Microsoft\Windows\CurrentVersion\Explorer\RunMRU"
        ' Entries end in "\1" and sit beside an MRUList value. getRunHistory returns the commands
        ' without the suffix and leaves out MRUList.
        SetValues(Registry.CurrentUser, key, "a", "cmd\1", "b", "notepad\1", "MRUList", "ba")
        Try
            Dim hist = wiper.getRunHistory()
            ' Sorting makes the check independent of the order getRunHistory returns.
            Array.Sort(hist)
            Assert.Equal({"cmd", "notepad"}, hist)
        Finally
            DeleteKey(Registry.CurrentUser, key)
        End Try
    End Sub

    Private Class Receiver
        Implements iCleanUpMessageReceiver
        ''' <summary>
        ''' Only success messages are recorded; the other callbacks ignore their input.
        ''' </summary>
        Public successes As New List(Of String)
        Public Sub setEventStatus(sender As Object, status As Object) Implements iCleanUpMessageReceiver.setEventStatus
        End Sub
        Public Sub LogErrorWhileCleanUp(sender As Object, message As iCleanUpMessageReceiver.StructCleanMessage) Implements iCleanUpMessageReceiver.LogErrorWhileCleanUp
        End Sub
        Public Sub LogSuccessCleanup(sender As Object, message As iCleanUpMessageReceiver.StructCleanMessage) Implements iCleanUpMessageReceiver.LogSuccessCleanup
            successes.Add(message.message)
        End Sub
    End Class

    <Fact>
    Public Sub RdpCacheIsFoundSizedAndCleanedAndReported()
        Const key = "software\Microsoft\windows\CurrentVersion\Explorer\VolumeCaches\Remote Desktop Cache files"
        ' filelist gives the extension to clean, and folder is relative to LocalApplicationData,
        ' joined with "\".
        SetValues(Registry.LocalMachine, key, "filelist", ".BMC", "folder", "TSC\Cache")
        Try
            Dim folder = sb.LocalData & "\TSC\Cache"
            Dim bmc = Sandbox.MakeFile(Path.Combine(folder, "bcache22.BMC"), 30)
            Dim other = Sandbox.MakeFile(Path.Combine(folder, "other.txt"), 5)
            Dim files As String = "", dir As String = ""
            wiper.getRDPInfo(files, dir)
            Assert.Equal(".BMC", files)
            Assert.Equal(folder, dir)
            ' Only the 30-byte .BMC file is counted; other.txt's 5 bytes are not.
            Assert.Equal(30L, wiper.getRDPCacheSize())

            Dim receiver As New Receiver
            wiper.setMessageReceiver(receiver)
            ' The same receiver is registered twice, yet Assert.Single expects one success
            ' message.
            wiper.setMessageReceiver(receiver)
            wiper.cleanRDP()
            Assert.False(File.Exists(bmc))
            Assert.True(File.Exists(other))
            Assert.Single(receiver.successes)
        Finally
            DeleteKey(Registry.LocalMachine, key)
        End Try
    End Sub

    <Fact>
    Public Sub MemoryDumpAndMiniDumpAreSizedAndCleaned()
        Dim dump = Sandbox.MakeFile(sb.WinDir & "\memory.dmp", 100)
        Dim mini = Sandbox.MakeFile(Path.Combine(sb.WinDir & "\minidump", "a.dmp"), 50)
        Dim keep = Sandbox.MakeFile(Path.Combine(sb.WinDir & "\minidump", "b.txt"), 20)
        Dim cleaned As New List(Of String)
        ' The handler's list shows which deletions raise fileCleanedSuccessfully.
        AddHandler wiper.fileCleanedSuccessfully, Sub(f, size) cleaned.Add(f)

        Assert.Equal(100L, wiper.getSizeDumpFile())
        ' 50 + 20 = 70: the minidump size counts every file, but cleaning removes only a.dmp.
        Assert.Equal(70L, wiper.getSizeMiniDump())
        wiper.cleanMemoryDumpFile()
        wiper.cleanMiniDumpDir()

        ' Only memory.dmp raises fileCleanedSuccessfully; the minidump deletion does not.
        Assert.Equal({dump}, cleaned)
        Assert.False(File.Exists(dump) OrElse File.Exists(mini))
        Assert.True(File.Exists(keep))
    End Sub

    <Fact>
    Public Sub EmptyRecycleBinFallsBackToCleaningTheDriveFolder()
        ' The first logical drive plus RECYCLER, which is "/RECYCLER" under Unix. If it already
        ' exists the test returns at once, so an existing folder is never touched.
        Dim bin = Environment.GetLogicalDrives()(0) & "RECYCLER"
        If Directory.Exists(bin) Then Return
        Dim f = Sandbox.MakeFile(Path.Combine(bin, "deleted.txt"))
        Try
            ' With a zero window handle and no second argument, emptying falls back to deleting
            ' the folder's contents.
            wiper.emptyRecycleBin(IntPtr.Zero, Nothing)
            Assert.False(File.Exists(f))
        Finally
            Directory.Delete(bin, True)
        End Try
    End Sub

    <Fact>
    Public Sub ExceptionListIsSavedLoadedAndRemoved()
        Dim listFile = Path.Combine(sb.Base, "keep.lst")
        wiper.add("C:\Cookies\me@site.txt")
        wiper.add("C:\Cookies\me@other.txt")
        Assert.True(wiper.saveFileExceptionList(listFile))
        ' The saved file holds one line per entry.
        Assert.Equal(2, File.ReadAllLines(listFile).Length)

        wiper.clearFileExeptionList()
        Assert.Empty(wiper.getExceptionList())
        Assert.True(wiper.loadFileExceptionList(listFile))
        Assert.Equal(2, wiper.getExceptionList().Count)

        Assert.True(wiper.remove("C:\Cookies\me@site.txt"))
        ' remove returns False once the entry is gone, and the other entry remains.
        Assert.False(wiper.remove("C:\Cookies\me@site.txt"))
        Assert.Equal({"C:\Cookies\me@other.txt"}, wiper.getExceptionList().ToArray())
    End Sub
End Class
