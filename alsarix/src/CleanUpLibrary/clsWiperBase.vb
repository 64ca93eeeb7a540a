' Base class for cleanup routines that delete or wipe files in Windows locations (temp folders,
' browser cache and history, recycle bin, remote desktop cache, crash dumps, recent documents) and
' read related registry data. Most folder cleanup runs through cleanDirectory, then deleteFile,
' then deleteFilePrivate. cleanDirectory skips files named in fileExceptionList. deleteFile
' applies an optional age filter. deleteFilePrivate wipes through the ISureEraser when one is set,
' otherwise deletes, and schedules deletion at reboot when that fails. Results go out as VB
' events, to the logDebug log and to every registered iCleanUpMessageReceiver. Most methods write
' to logDebug without checking for Nothing, so it must be set by the log-taking constructors or
' setLog first.
Imports SureEraser.com.cylemex.Eraser
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports Microsoft.Win32

Namespace CleanUpLibrary

    Public MustInherit Class clsWiperBase


        ''' <summary>
        ''' Uses the ANSI entry point; VBByRefStr passes the path by reference as a VB string.
        ''' emptyRecycleBin passes the flags and returns the call's result.
        ''' </summary>
        Declare Function SHEmptyRecycleBin Lib "shell32.dll" Alias "SHEmptyRecycleBinA" (ByVal hwnd As IntPtr, <MarshalAs(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> ByRef pszRootPath As String, ByVal dwFlags As Integer) As Integer
        ''' <summary>
        ''' Asks the shell to redraw the recycle bin icon after emptying it.
        ''' </summary>
        Declare Function SHUpdateRecycleBinIcon Lib "shell32.dll" Alias "SHUpdateRecycleBinIcon" () As Long
        ''' <summary>
        ''' Flag for MoveFileEx that postpones the operation to the next restart; DeleteOnReboot
        ''' pairs it with a null target name so the file is deleted rather than moved.
        ''' </summary>
        Private ReadOnly MOVEFILE_DELAY_UNTIL_REBOOT As Integer = &H4
        <DllImport("kernel32.dll", EntryPoint:="MoveFileEx", CharSet:=CharSet.Unicode)>
        Public Shared Function MoveFileEx(ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal dwFlags As Integer) As Boolean
        End Function
        ''' <summary>
        ''' Each concrete cleaner must report whether the program it cleans is present.
        ''' </summary>
        Public MustOverride Function isAppExist() As Boolean

        ''' <summary>
        ''' Raised with a task name such as "clearCache" or "clearRecycleBin" when a routine begins;
        ''' cleanCompleted carries the same name when it finishes without an escaping exception.
        ''' </summary>
        Public Event cleanUpStarted(ByVal taskID As String)
        Public Event cleanCompleted(ByVal taskID As String)
        ''' <summary>
        ''' Raised only by cleanMemoryDumpFile here, with the file size read before deletion.
        ''' </summary>
        Public Event fileCleanedSuccessfully(ByVal filename As String, ByVal fsize As Long)
        ''' <summary>
        ''' deleteFilePrivate raises this together with WinIndexDatEvent for every failed wipe or
        ''' delete, so listeners of either see the same failures.
        ''' </summary>
        Public Event fileCleanError(ByVal filename As String, ByVal errMsg As String)
        Public Event WinIndexDatEvent(ByVal filename As String)

        ''' <summary>
        ''' Set by the constructors and setBase; subclasses use it as the root key or path they work
        ''' under.
        ''' </summary>
        Protected baseKey As String
        Protected isOpened As Boolean
        ''' <summary>
        ''' Holds the strings checked by isInFileException; filled by add and loadFileExceptionList,
        ''' emptied by clearFileExeptionList.
        ''' </summary>
        Protected fileExceptionList As ArrayList
        ''' <summary>
        ''' Starts True and is set True by add and False by clearFileExeptionList.
        ''' </summary>
        Protected hasException As Boolean = True
        Protected logDebug As com.alsarix.toolbox.samToolBox.clsLog

        Protected id As String
        ''' <summary>
        ''' Defaults to True; callers change it through setIsWinnt.
        ''' </summary>
        Protected isWinnt As Boolean = True

        ''' <summary>
        ''' When Nothing, deleteFilePrivate falls back to File.Delete; when set, files are wiped
        ''' through its Wipe method.
        ''' </summary>
        Protected myEraser As ISureEraser
        ''' <summary>
        ''' Created empty by initializeVars in every constructor; logError and LogSuccess notify
        ''' each entry in order.
        ''' </summary>
        Protected MsgReceiverList As List(Of iCleanUpMessageReceiver)

        ''' <summary>
        ''' Leaves logDebug unset, so setLog must be called before any method that logs.
        ''' </summary>
        Sub New()
            MyBase.New()
            initializeVars()
            baseKey = ""

        End Sub

        Sub New(ByVal keyBase As String)
            MyBase.New()
            initializeVars()
            baseKey = keyBase
        End Sub


        ''' <summary>
        ''' initializeVars touches neither baseKey nor logDebug, so calling it after the assignments
        ''' keeps them. An eraser passed as Nothing leaves myEraser unset, which means plain
        ''' deletion.
        ''' </summary>
        Sub New(ByVal keyBase As String, ByVal logfile As com.alsarix.toolbox.samToolBox.clsLog, Optional ByVal Eraser As ISureEraser = Nothing)
            MyBase.New()
            Me.baseKey = keyBase
            Me.logDebug = logfile
            Me.initializeVars()
            If Not IsNothing(Eraser) Then
                Me.myEraser = Eraser
            End If
        End Sub

        ''' <summary>
        ''' Chains to the three-argument constructor, then sets the minimum file age used by
        ''' deleteFile.
        ''' </summary>
        Sub New(ByVal keyBase As String, ByVal logfile As com.alsarix.toolbox.samToolBox.clsLog, ByVal numOfDays As TimeSpan, Optional ByVal Eraser As ISureEraser = Nothing)

            Me.New(keyBase, logfile, Eraser)
            numOFDayOld = numOfDays

        End Sub


        ''' <summary>
        ''' deleteFile deletes only files whose age in whole days is at least this span's TotalDays.
        ''' </summary>
        Public Sub setNumOfDayOld(ByVal dayOld As TimeSpan)
            numOFDayOld = dayOld


        End Sub


        ''' <summary>
        ''' A TimeSpan is a structure, so an unset value is zero days; deleteFile then accepts any
        ''' file whose date is today or earlier.
        ''' </summary>
        Protected numOFDayOld As TimeSpan
        Protected useLastAccessTime As Boolean = False
        ''' <summary>
        ''' True makes deleteFile measure age from the last access date; False, the default,
        ''' measures from the creation date.
        ''' </summary>
        Public Sub setAccessTimeMeasurement(Optional ByVal useLastAccessTimeMeasure As Boolean = False)
            useLastAccessTime = useLastAccessTimeMeasure
        End Sub
        ''' <summary>
        ''' Returns True when the OS has registered the file for deletion at the next restart; the
        ''' file stays in place until then.
        ''' </summary>
        Public Function DeleteOnReboot(ByVal filename As String) As Boolean
            Return MoveFileEx(filename, Nothing, Me.MOVEFILE_DELAY_UNTIL_REBOOT)
        End Function
        ''' <summary>
        ''' The default of -1 keeps the eraser's own repetition count; any value of 0 or more is
        ''' passed to setEraserRepetition.
        ''' </summary>
        Public Sub setEraser(ByVal YourEraser As ISureEraser, Optional ByVal repetitiveErase As Integer = -1)
            Me.myEraser = YourEraser
            If repetitiveErase > -1 Then
                Me.myEraser.setEraserRepetition(repetitiveErase)

            End If
        End Sub
        ''' <summary>
        ''' Nothing and a receiver already in the list are ignored, so each receiver is notified at
        ''' most once per message.
        ''' </summary>
        Public Sub setMessageReceiver(ByVal client As iCleanUpMessageReceiver)
            If Not (IsNothing(client) OrElse MsgReceiverList.Contains(client)) Then
                Me.MsgReceiverList.Add(client)
            End If

        End Sub
        ''' <summary>
        ''' Cleans every logical drive except A:\. On each drive it uses RECYCLER when it exists,
        ''' otherwise the first of $Recycle.Bin or Recycled that exists. If none exists, the last
        ''' candidate name is passed on and cleanDirectory returns False for it. The result is
        ''' overwritten for each drive, so it reflects the last drive processed. Any escaping
        ''' exception skips cleanCompleted and returns the value reached so far.
        ''' </summary>
        Public Overridable Function clearRecycleBin() As Boolean
            Dim result As Boolean = False
            Try

                RaiseEvent cleanUpStarted("clearRecycleBin")
                Dim strDrive As String
                ' Holds the system drive letter and colon only for the log line below; the loop
                ' then reuses the variable for each candidate folder.
                strDrive = Left(Environment.GetEnvironmentVariable("windir"), 2)
                Dim drives() As String = Environment.GetLogicalDrives()
                logDebug.WriteLine("Drive: " & strDrive)
                Dim listLike As List(Of String) = New List(Of String)
                Dim is2000 As Boolean = False
                listLike.Add("$Recycle.Bin")
                listLike.Add("Recycled")
                Dim recycleBin As String = Nothing
                For Each str As String In drives
                    logDebug.WriteLine("in clearRecycleBin() Drive: " & str)

                    If str <> "A:\" Then
                        strDrive = str + "RECYCLER"
                        logDebug.WriteLine("clearRecyclebin() recycler: " & strDrive)
                        If Directory.Exists(strDrive) Then
                            is2000 = True
                        Else
                            ' Stops at the first existing folder in list order, so $Recycle.Bin
                            ' wins over Recycled on a drive that has both.
                            For Each recycleBin In listLike
                                strDrive = str & recycleBin
                                If Directory.Exists(strDrive) Then
                                    Exit For
                                End If
                            Next

                        End If
                        ' Uses the pattern form, which checks the folder exists, so a drive
                        ' without any bin folder yields False instead of an exception.
                        Try
                            result = cleanDirectory(strDrive, "*.*")
                        Catch ex As Exception
                            result = False
                            logDebug.WriteLine(ex.ToString())
                        End Try

                    End If

                Next

                RaiseEvent cleanCompleted("clearRecycleBin")
            Catch exp As Exception

            End Try
            ' The catch above is empty, so a failure before the loop ends still returns the last
            ' per-drive result or False.
            Return result

        End Function

        ''' <summary>
        ''' Removes the receiver only when present; an unknown receiver is ignored.
        ''' </summary>
        Public Sub removeMessageReceiver(ByVal client As iCleanUpMessageReceiver)
            If Me.MsgReceiverList.Contains(client) Then
                Me.MsgReceiverList.Remove(client)

            End If
        End Sub


        Public Sub setLog(ByVal logFile As com.alsarix.toolbox.samToolBox.clsLog)
            Me.logDebug = logFile
        End Sub
        ''' <summary>
        ''' Called by every constructor so the exception list and receiver list are never Nothing.
        ''' </summary>
        Private Sub initializeVars()
            isOpened = False
            fileExceptionList = New ArrayList
            Me.MsgReceiverList = New List(Of iCleanUpMessageReceiver)


        End Sub

        Public Sub setIsWinnt(ByVal isNT As Boolean)
            isWinnt = isNT

        End Sub

        ''' <summary>
        ''' Returns the index from ArrayList.Add: 0 for the first entry, 1 for the second, and so
        ''' on. An empty name is only logged and also returns 0, so 0 alone does not prove an entry
        ''' was added.
        ''' </summary>
        Public Shadows Function [add](ByVal theFile As String) As Integer
            Dim retVal As Integer = 0

            If theFile <> "" Then
                retVal = fileExceptionList.Add(theFile)
                hasException = True
            Else
                logDebug.WriteLine("in add() theFile is empty...")
            End If

            Return retVal
        End Function

        ''' <summary>
        ''' Removes only the first matching entry; if the same name was added twice, one copy
        ''' remains.
        ''' </summary>
        Public Shadows Function remove(ByVal thefile As String) As Boolean
            If fileExceptionList.Contains(thefile) Then
                fileExceptionList.Remove(thefile)
                logDebug.WriteLine("Removing " & thefile & " from fileExceptionList....")
                Return True
            End If
            Return False

        End Function
        ''' <summary>
        ''' Writes one entry per line to toSave, replacing any existing file. An empty list writes
        ''' nothing and returns True. Only IOException is caught and turned into False; other
        ''' exceptions reach the caller.
        ''' </summary>
        Public Function saveFileExceptionList(ByVal toSave As String) As Boolean
            Dim wriStream As StreamWriter = Nothing
            Try
                If fileExceptionList.Count > 0 Then
                    logDebug.WriteLine("FileExceptionList has " & fileExceptionList.Count & " items... saving to " & toSave)
                    wriStream = New StreamWriter(toSave)
                    For Each item As Object In fileExceptionList
                        wriStream.WriteLine(item)
                    Next
                    wriStream.Flush()
                    wriStream.Close()
                    logDebug.WriteLine("File " & toSave & " saved...")
                    Return True
                End If
            Catch ioex As IOException
                logDebug.WriteLine("saveFileExceptionList exception: " & ioex.ToString())
                Return False

            End Try
            Return True

        End Function

        ''' <summary>
        ''' Appends each line of the file to the current list without clearing it, so loading twice
        ''' duplicates entries. Returns True after reading an existing file. A missing file or a
        ''' caught exception reaches the end without a Return, which gives False.
        ''' </summary>
        Public Overridable Function loadFileExceptionList(ByVal toLoad As String) As Boolean
            Try
                Dim fileEx As FileInfo = New FileInfo(toLoad)

                If fileEx.Exists Then

                    Dim ReadThis As StreamReader = fileEx.OpenText()


                    Dim sItem As String
                    sItem = ReadThis.ReadLine

                    ' ReadLine returns Nothing at end of file, which ends the loop; empty lines
                    ' are added as empty strings.
                    Do While Not IsNothing(sItem)
                        fileExceptionList.Add(sItem)

                        sItem = ReadThis.ReadLine


                    Loop
                    ReadThis.Close()
                    Return True
                Else
                    logDebug.WriteLine("File exception list: " & toLoad & " does not exist")
                End If

            Catch ex As Exception
                logDebug.WriteLine("in loadFileExceptionList: " + ex.ToString)

            End Try

        End Function

        ''' <summary>
        ''' Returns the list object itself, so changes made by the caller change what
        ''' isInFileException matches.
        ''' </summary>
        Public Overridable Function getExceptionList() As ArrayList
            Return fileExceptionList

        End Function

        ''' <summary>
        ''' Sends title as the message id, the text and an optional tag to each receiver. An
        ''' exception from one receiver is swallowed so the rest still get the message.
        ''' </summary>
        Protected Sub logError(ByVal sender As Object, ByVal title As String, ByVal message As String, Optional ByVal obj As Object = Nothing)

            If Not IsNothing(MsgReceiverList) Then
                Dim sMsg As iCleanUpMessageReceiver.StructCleanMessage = New iCleanUpMessageReceiver.StructCleanMessage
                sMsg.id = title
                sMsg.message = message
                sMsg.tag = obj
                For Each receiver As iCleanUpMessageReceiver In MsgReceiverList
                    Try
                        receiver.LogErrorWhileCleanUp(sender, sMsg)
                    Catch ex As Exception

                    End Try
                Next

            End If

        End Sub
        ''' <summary>
        ''' Same delivery as logError but calls LogSuccessCleanup and leaves the tag unset.
        ''' </summary>
        Protected Sub LogSuccess(ByVal id As Object, ByVal title As String, ByVal message As String)
            If Not IsNothing(MsgReceiverList) Then
                Dim sMsg As iCleanUpMessageReceiver.StructCleanMessage = New iCleanUpMessageReceiver.StructCleanMessage
                sMsg.id = title
                sMsg.message = message
                For Each receiver As iCleanUpMessageReceiver In MsgReceiverList
                    Try
                        receiver.LogSuccessCleanup(id, sMsg)
                    Catch ex As Exception

                    End Try
                Next

            End If
        End Sub
        ''' <summary>
        ''' Returns True on both paths; an exception is only logged.
        ''' </summary>
        Public Function clearFileExeptionList() As Boolean

            Dim retVal As Boolean = True
            Try
                fileExceptionList.Clear()
                hasException = False
            Catch exp As Exception
                retVal = True
                logDebug.WriteLine(exp.ToString)
            End Try
            Return retVal
        End Function

        ''' <summary>
        ''' Matches by file name only: the path is cut after its last backslash and each entry is
        ''' searched for that name as a case-sensitive substring. For "C:\Temp\a.log" the name
        ''' "a.log" matches an entry "D:\keep\a.log" and also "data.log.bak", which contains it. An
        ''' empty name never matches.
        ''' </summary>
        Protected Function isInFileException(ByVal theFile As String) As Boolean
            If theFile = "" Then
                Return False
            End If
            If (fileExceptionList.Count > 0) Then
                Dim bFound As Boolean = False
                Dim fileExceptItor As System.Collections.IEnumerator = fileExceptionList.GetEnumerator()
                ' A name without a backslash gives LastIndexOf -1, so Substring(0) keeps the whole
                ' string.
                theFile = theFile.Substring(theFile.LastIndexOf("\") + 1)
                While fileExceptItor.MoveNext()
                    Dim sitem As String = fileExceptItor.Current

                    If sitem.IndexOf(theFile) > -1 Then
                        bFound = True
                        Exit While
                    End If
                End While
                Return bFound

            End If
            Return False

        End Function
        ''' <summary>
        ''' Returns True when the file does not exist, since nothing is left to remove. A wipe that
        ''' throws IOException reports the failure and returns False without scheduling a reboot
        ''' deletion. Any other exception, from the attribute calls, File.Delete or the eraser,
        ''' schedules deletion at reboot, reports the failure and returns False.
        ''' </summary>
        Protected Function deleteFilePrivate(ByVal fName As String) As Boolean
            Dim result As Boolean = True
            If File.Exists(fName) Then

                Dim attribs As FileAttribute
                Try
                    attribs = (File.GetAttributes(fName))
                    ' A read-only file, whatever its other flags, is reset to Normal so the wipe
                    ' or delete is not refused. Other attribute mixes are left as they are.
                    If (attribs And FileAttribute.ReadOnly) <> 0 Then
                        File.SetAttributes(fName, FileAttributes.Normal)

                    End If
                    If Not IsNothing(myEraser) Then
                        Try
                            ' The second argument is passed as False; its meaning is defined by
                            ' the eraser implementation.
                            myEraser.Wipe(fName, False)

                        Catch excp As IOException
                            logDebug.WriteLine("In deleteFile: " + excp.ToString)
                            RaiseEvent fileCleanError(fName, excp.ToString)
                            RaiseEvent WinIndexDatEvent(fName)
                            Me.logError(Me, "Cookie Cleanup Error", fName & " " & excp.Message & " " & Now.ToLongDateString & ", " & Now.ToShortTimeString, fName)
                            result = False
                        End Try

                    Else
                        File.Delete(fName)
                    End If


                Catch exptn As Exception
                    ' Deletion at reboot is requested even when the failure was not a lock. A
                    ' failure of that request is only logged, and the error events still follow.
                    logDebug.WriteLine("Scheduling delete on reboot... for " & fName)
                    Try
                        Me.DeleteOnReboot(fName)
                    Catch exx As Exception
                        logDebug.WriteLine("After calling deleteOnReboot: " + exx.ToString)
                    End Try
                    RaiseEvent fileCleanError(fName, exptn.ToString)
                    RaiseEvent WinIndexDatEvent(fName)
                    Me.logError(Me, "Cookie Cleanup Error", fName & " " & exptn.Message & " " & Now.ToLongDateString & ", " & Now.ToShortTimeString)
                    result = False


                End Try
            End If

            Return result
        End Function
        ''' <summary>
        ''' Returns False for a missing file. Otherwise it returns deleteFilePrivate's result, or
        ''' True when the file is too new and was left alone. Exceptions are logged and the value
        ''' reached so far is returned.
        ''' </summary>
        Public Function deleteFile(ByVal fName As String) As Boolean
            Dim retval As Boolean = True
            If File.Exists(fName) Then
                Try
                    ' numOFDayOld is a structure, so this test is always true and every call goes
                    ' through the age check below.
                    If Not IsNothing(numOFDayOld) Then

                        Dim fInfo As FileInfo = New FileInfo(fName)

                        Dim dateDiff As Double
                        If Me.useLastAccessTime Then


                            dateDiff = Me.GetDatedifference(fInfo.LastAccessTime.Date)
                        Else
                            dateDiff = Me.GetDatedifference(fInfo.CreationTime.Date)

                        End If
                        ' Example: with numOFDayOld of 7 days, a file dated 3 days ago gives 3 >=
                        ' 7 and is kept, while one dated 10 days ago is deleted. A future date
                        ' gives a negative difference and is kept.
                        If dateDiff >= numOFDayOld.TotalDays Then
                            retval = deleteFilePrivate(fName)

                        End If


                    Else
                        retval = deleteFilePrivate(fName)

                    End If


                Catch exp As Exception
                    logDebug.WriteLine(exp.ToString)
                    Return retval
                End Try

            Else
                retval = False
            End If

            Return retval
        End Function
        ''' <summary>
        ''' Counts calendar-day boundaries between the file date and today, ignoring time of day; a
        ''' file dated yesterday at 23:59 gives 1. The week arguments do not affect a day interval.
        ''' </summary>
        Protected Function GetDatedifference(ByVal fileDate As Date) As Integer
            Return DateDiff(DateInterval.Day, fileDate, Date.Today, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

        End Function

        ''' <summary>
        ''' Depth-first search for a named value. For each subkey in order, its own value is read;
        ''' if empty, its subkeys are searched. The first non-empty hit wins. Only when no subkey
        ''' has it is the value of sbKey itself read. So a value deeper in the tree wins over one on
        ''' sbKey. Any failure returns what was found so far, usually "".
        ''' </summary>
        Public Function findRegValue(ByVal toFind As String, ByVal sbKey As RegistryKey) As String
            Dim retVal As String = ""
            Try
                Dim subkyNms As String() = sbKey.GetSubKeyNames()
                Dim rgkey As RegistryKey

                For Each sbK As String In subkyNms
                    rgkey = sbKey.OpenSubKey(sbK)
                    Try
                        ' GetValue returns the default "" when the value is absent. A subkey that
                        ' cannot be opened gives Nothing, and the exception that follows is
                        ' swallowed, skipping that subkey.
                        Dim strV As String = rgkey.GetValue(toFind, "")
                        If strV <> "" Then

                            retVal = strV
                            rgkey.Close()

                            Return retVal

                        Else ' find the subkeys of this subkey
                            strV = findRegValue(toFind, rgkey)
                            rgkey.Close()
                            If strV <> "" Then
                                Return strV

                            End If

                        End If

                    Catch exptn As Exception

                    End Try
                Next

                retVal = sbKey.GetValue(toFind, "")

            Catch exp As Exception

            End Try


            Return retVal

        End Function
        Private Function stripOf(ByVal valueS As String, ByVal token As String) As String

            Dim myToKen As String = Left(valueS, valueS.IndexOf(token) - 1)
            Return myToKen

        End Function
        ''' <summary>
        ''' Overridable hook; this body returns the Boolean default, False.
        ''' </summary>
        Public Overridable Function open(ByVal keyPath As String) As Boolean


        End Function
        Public Overridable Sub close()

        End Sub
        Public Overridable Sub setBase(ByVal keyBase As String)
            baseKey = keyBase
        End Sub
        ''' <summary>
        ''' Returns the total size in bytes of the remote desktop cache files, searching subfolders.
        ''' </summary>
        Public Function getRDPCacheSize() As Long
            Dim RDPFilename As String = ""
            Dim FolderCache As String = ""
            ' getRDPInfo fills its first argument with the file list and its second with the
            ' folder. FolderCache therefore holds the extension and RDPFilename the path; the
            ' pattern is "*" and the extension, as cleanRDP builds it.
            Me.getRDPInfo(FolderCache, RDPFilename)
            Return getDirSize(RDPFilename, "*" & FolderCache, False, "")

        End Function
        ''' <summary>
        ''' Both outputs are ByRef. On success filex holds the file list value and sFolder the
        ''' folder under the local application data path. Registry defaults are used only when the
        ''' key exists but the value is missing. If the key is absent, OpenSubKey gives Nothing, the
        ''' exception is logged, and both arguments keep what the caller passed in.
        ''' </summary>
        Public Sub getRDPInfo(ByRef filex As String, ByRef sFolder As String)
            Try
                Dim RDPPath As String

                RDPPath = "software\Microsoft\windows\CurrentVersion\Explorer\" + _
                      "VolumeCaches\" + _
                      "Remote Desktop Cache files"
                Dim rdKey As RegistryKey = Registry.LocalMachine.OpenSubKey(RDPPath)

                filex = rdKey.GetValue("filelist", ".BMC")
                sFolder = rdKey.GetValue("folder", "Microsoft\Terminal Server Client\Cache")

                ' The registry folder is taken as relative and appended to the per-user local
                ' application data path.
                sFolder = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\" + sFolder
                rdKey.Close()

            Catch exp As Exception
                logDebug.WriteLine("In getRDPInfo: " + exp.ToString)

            End Try
        End Sub
        ''' <summary>
        ''' If getRDPInfo fails, RDPDir stays "" and cleanDirectory returns False at its length
        ''' check. The success message is sent whatever cleanDirectory returns; only an exception
        ''' reaches logError.
        ''' </summary>
        Public Sub cleanRDP()
            Dim FileRDP As String
            Dim RDPDir As String
            Try

                FileRDP = ""
                RDPDir = ""
                Me.getRDPInfo(FileRDP, RDPDir)
                ' Turns an extension such as ".BMC" into the search pattern "*.BMC"; subfolders
                ' are searched too, because noRecurse is False.
                FileRDP = "*" & FileRDP
                Me.cleanDirectory(RDPDir, FileRDP, False)
                Me.LogSuccess(Me, "RDP Cleanup Error", "RDP Cache folder successful clean up " & Now.ToLongDateString & ", " & Now.ToShortTimeString)

            Catch exp As Exception
                Me.logError(Me, "RDP Cleanup Error", exp.Message & " " & Now.ToLongDateString & ", " & Now.ToShortTimeString)
            End Try
        End Sub

        Public Overridable Function getList() As String()
            Return Nothing

        End Function
        Public Overridable Sub clear()

        End Sub

        ''' <summary>
        ''' Returns the result code of SHEmptyRecycleBin, where 0 means success. If the call throws,
        ''' clearRecycleBin cleans the bin folders file by file instead and the method returns 0.
        ''' </summary>
        Public Function emptyRecycleBin(ByVal formHandle As IntPtr, ByVal rootPath As String, Optional ByVal confirm As Boolean = False, Optional ByVal progressui As Boolean = False) As Long
            Dim lResult As Long = 0
            Try
                ' SHEmptyRecycleBin flags are 1 for no confirmation, 2 for no progress UI and 4
                ' for no sound. So 0 asks and shows progress, 2 asks only, 5 shows progress only,
                ' and 7 is fully silent. A null root path empties the bin on every drive.
                If (confirm And progressui) Then
                    lResult = SHEmptyRecycleBin(formHandle, rootPath, 0)


                ElseIf confirm Then
                    lResult = SHEmptyRecycleBin(formHandle, rootPath, 2)
                ElseIf progressui Then
                    lResult = SHEmptyRecycleBin(formHandle, rootPath, 5)
                Else
                    lResult = SHEmptyRecycleBin(formHandle, rootPath, 7)
                End If

                ' Runs only after a call that did not throw, so the icon matches the new state.
                SHUpdateRecycleBinIcon()
            Catch excpt As Exception
                Try
                    clearRecycleBin()
                Catch exp1 As Exception


                End Try

            End Try

            Return lResult
        End Function


        ''' <summary>
        ''' Cleans the whole browser cache tree through the one-argument cleanDirectory. Exceptions
        ''' are swallowed, and cleanCompleted is then not raised.
        ''' </summary>
        Public Overridable Sub clearCache()

            Try
                logDebug.WriteLine("In clearCache() ")
                RaiseEvent cleanUpStarted("clearCache")
                Dim myTemp As String
                myTemp = Environment.GetFolderPath(Environment.SpecialFolder.InternetCache)
                logDebug.WriteLine("setting unrestricted permission on " & myTemp)


                ' The permission object is only constructed here and does not change what
                ' cleanDirectory may access.
                Dim permFileIO As FileIOPermission = New FileIOPermission(FileIOPermissionAccess.Read, myTemp)

                logDebug.WriteLine("Calling cleanDirectory(" & myTemp & ")")

                logDebug.WriteLine("Calling cleanDirectory(" & myTemp & ")")

                cleanDirectory(myTemp)

                RaiseEvent cleanCompleted("clearCache")

            Catch ex As Exception
            Finally

            End Try
        End Sub
        ''' <summary>
        ''' First removes *.tmp files lying directly in the Windows folder (top level only by
        ''' default), then cleans the whole Windows temp tree. An exception in either call is logged
        ''' and reported to receivers, and cleanCompleted is still raised.
        ''' </summary>
        Public Overridable Sub cleanWindowsTemp(Optional ByVal noRecurse As Boolean = True)
            Dim wsTemp As String
            wsTemp = Path.Combine(Environment.GetEnvironmentVariable("windir"), "temp")
            logDebug.WriteLine("Returned Windows Temp directory as  " & wsTemp)

            If Len(wsTemp) > 2 Then
                RaiseEvent cleanUpStarted("cleanWindowsTemp")

                Try
                    cleanDirectory(Environment.GetEnvironmentVariable("windir"), "*.tmp", noRecurse)
                    cleanDirectory(wsTemp)

                Catch ex As Exception
                    logDebug.WriteLine("in cleanWindowsTemp(...) " + ex.ToString)
                    logError(Me, "Exception in CleanWindowsTemp", ex.ToString)

                Finally
                End Try
                RaiseEvent cleanCompleted("cleanWindowsTemp")


            End If


        End Sub

        ''' <summary>
        ''' Deletes files matching pattern, skipping names in the exception list. Unless noRecurse
        ''' is set, it repeats the same pattern in every subfolder and removes subfolders left
        ''' without files. A name shorter than two characters or a missing folder returns False.
        ''' Listing errors for dirName itself occur before the Try and reach the caller.
        ''' </summary>
        Public Overridable Function cleanDirectory(ByVal dirName As String, ByVal pattern As String, Optional ByVal noRecurse As Boolean = False) As Boolean
            Dim nReturnValue As Boolean = True
            If Len(dirName) < 2 Then
                Return False
            End If
            If Not Directory.Exists(dirName) Then
                Return False
            End If
            Dim rgDirs() As String = Nothing
            If Not noRecurse Then
                rgDirs = Directory.GetDirectories(dirName)
            End If
            ' Nothing or an empty pattern falls back to "*.tmp", not to all files.
            If IsNothing(pattern) OrElse (pattern = "") Then
                pattern = "*.tmp"
            End If
            Dim rgFiles() As String = Directory.GetFiles(dirName, pattern)
            Try
                Dim sFile As String
                For Each sFile In rgFiles
                    If Not isInFileException(sFile) Then
                        Try
                            ' deleteFile's Boolean result is not used. A file kept by the age
                            ' filter, or a failed wipe, leaves the result True; only an exception
                            ' escaping deleteFile marks the folder as failed.
                            deleteFile(sFile)

                        Catch deleteError As Exception
                            ' Failures on paths containing "index.dat" after their first character
                            ' are only logged; they neither change the result nor notify
                            ' receivers.
                            If sFile.IndexOf("index.dat") < 1 Then
                                nReturnValue = False
                                RaiseEvent fileCleanError(sFile, deleteError.Message)
                                Me.logError(Me, "File Cleanup Error", "File " & sFile & ": " & deleteError.Message & " " & Now.ToLongDateString & ", " & Now.ToShortTimeString)

                            Else
                                logDebug.WriteLine("attempted to delete the index.dat file, so I do not report as failure")
                                logDebug.WriteLine(deleteError.ToString)

                            End If

                        End Try
                    End If
                Next

                If IsNothing(rgDirs) Then
                    Return nReturnValue
                End If
                Dim sDir As String

                If (rgDirs.Length > 0) Then
                    For Each sDir In rgDirs
                        ' Subfolders are always searched in full, whatever noRecurse was for this
                        ' call.
                        Dim subResult As Boolean = cleanDirectory(sDir, pattern, False)
                        ' Any failure, here or in an earlier folder, makes the whole result False.
                        nReturnValue = nReturnValue And subResult
                        If subResult Then
                            Try
                                ' Removal depends on files at the top level of the subfolder only.
                                ' Example: with "*.tmp", a folder holding only x.tmp is emptied
                                ' and deleted, while one also holding y.log keeps y.log and stays.
                                ' A folder still holding subfolders makes Directory.Delete throw;
                                ' that is logged and reported without changing the result.
                                Dim fileArray As String() = Directory.GetFiles(sDir, "*.*", SearchOption.TopDirectoryOnly)
                                If fileArray.Length < 1 Then
                                    Directory.Delete(sDir)
                                End If
                            Catch ex1 As Exception
                                logDebug.WriteLine(ex1.ToString)
                                Me.logError(Me, "File Cleanup Error", "Folder " & sDir & ": " & ex1.Message & " " & Now.ToLongDateString & ", " & Now.ToShortTimeString)

                            End Try
                        End If

                    Next

                End If


            Catch exp As Exception
                logDebug.WriteLine("Excetion in CleanDirectory: " & dirName & exp.ToString)
                Return False

            End Try

            Return nReturnValue
        End Function
        ''' <summary>
        ''' Deletes every file in the tree, apart from exception-list names, and deletes each
        ''' subfolder whose own cleanup returned True. There is no existence check, so a missing
        ''' folder throws from GetDirectories before the Try and reaches the caller. In recursive
        ''' calls such an exception is caught per subfolder and only logged.
        ''' </summary>
        Public Overridable Function cleanDirectory(ByVal dirName As String) As Boolean
            Dim nReturnValue As Boolean = True
            If Len(dirName) < 2 Then
                Return False
            End If
            Dim rgDirs() As String = Directory.GetDirectories(dirName)
            Dim rgFiles() As String = Directory.GetFiles(dirName)
            Try
                Dim sFile As String

                For Each sFile In rgFiles
                    If Not isInFileException(sFile) Then
                        ' The result of deleteFile is ignored here as well, so files left by the
                        ' age filter or exception list do not mark the folder as failed.
                        deleteFile(sFile)

                    End If
                Next

                Dim sDir As String

                If (rgDirs.Length > 0) Then
                    For Each sDir In rgDirs
                        Try
                            Dim subResult As Boolean = cleanDirectory(sDir)
                            nReturnValue = nReturnValue And subResult
                            If subResult Then
                                ' Non-recursive delete: a subfolder still holding kept files
                                ' throws IOException, which the surrounding catch only logs.
                                Directory.Delete(sDir)
                            End If
                        Catch excp As Exception

                            logDebug.WriteLine(excp.ToString)
                        End Try

                    Next

                End If


            Catch exp As Exception
                logDebug.WriteLine("Exception in cleandirectory: " & dirName & " message: " & Err.Description & " err# : " & Err.Number)
                Return False

            End Try

            Return nReturnValue

        End Function
        ''' <summary>
        ''' With withIndex True, returns every file at the top level of the Cookies folder.
        ''' Otherwise it returns the *.txt files in the folder and all its subfolders, falling back
        ''' to a top-level *.txt listing when none are found. Any exception returns Nothing, so
        ''' callers must handle both Nothing and an empty array.
        ''' </summary>
        Public Overridable Function getCookies(Optional ByVal withIndex As Boolean = False) As String()
            Dim returnVal As String()
            Try

                If withIndex Then
                    returnVal = Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.Cookies), "*.*")
                Else
                    Dim cookDinfo As DirectoryInfo = New DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.Cookies))
                    Dim filex() As FileInfo = cookDinfo.GetFiles("*.txt", SearchOption.AllDirectories)
                    If Not IsNothing(filex) AndAlso filex.Length > 0 Then
                        ' Sizes the result to the file count so that CopyTo fills it exactly.
                        ReDim returnVal(filex.Length - 1)
                        Dim fileLst As List(Of String) = New List(Of String)
                        For Each fx As FileInfo In filex
                            fileLst.Add(fx.FullName)
                        Next
                        fileLst.CopyTo(returnVal)
                    Else
                        returnVal = Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.Cookies), "*.txt")

                    End If
                End If
                Return returnVal
            Catch exp As Exception
                logDebug.WriteLine("In getCookies: " + exp.ToString)


            End Try

            Return Nothing
        End Function
        ''' <summary>
        ''' Returns Nothing when the Recent folder cannot be listed.
        ''' </summary>
        Public Overridable Function getRecentList() As String()
            Try
                Return Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.Recent))

            Catch exp As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Stops at the first file that cannot be read or deleted and returns False, leaving the
        ''' remaining files in place. A Nothing list from getRecentList also ends in the catch and
        ''' returns False.
        ''' </summary>
        Public Function clearRecentDocumentsList() As Boolean
            Dim recentFiles As String() = getRecentList()
            Dim returValue As Boolean = True
            Dim attribs As Long

            Try

                For Each recentFile As String In recentFiles
                    attribs = File.GetAttributes(recentFile)
                    If (attribs And FileAttributes.ReadOnly) <> 0 Then
                        File.SetAttributes(recentFile, FileAttributes.Normal)
                    End If
                    File.Delete(recentFile)


                Next


            Catch exp As Exception
                returValue = False
                logDebug.WriteLine("in clearRecentDocumentsList() " & exp.Message)
            End Try
            Return returValue
        End Function
        ''' <summary>
        ''' Reads the Run dialog history values. Only values ending in "\1" are kept, with those two
        ''' characters removed, so "notepad\1" becomes "notepad"; other values are skipped. Order
        ''' follows GetValueNames. A missing key or an error returns Nothing, as does a key with no
        ''' values.
        ''' </summary>
        Public Function getRunHistory() As String()
            Try
                Dim keptCount As Int32
                Dim rgKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\RunMRU", False)
                Dim rgVal As String() = rgKey.GetValueNames()
                If rgVal.Length > 0 Then
                    Dim strArray As String() = Nothing
                    ReDim strArray(rgVal.Length - 1)
                    For Each strItem As String In rgVal
                        If Not IsNothing(strItem) Then
                            If keptCount < rgVal.Length Then
                                Dim strVal As String = rgKey.GetValue(strItem)
                                If strVal.EndsWith("\1") Then
                                    strArray(keptCount) = Left(strVal, Len(strVal) - 2)
                                    keptCount = keptCount + 1
                                End If
                            End If
                        End If

                    Next
                    rgKey.Close()
                    rgKey = Nothing
                    ' Trims the array to the kept entries; with none kept, keptCount - 1 is -1 and
                    ' the result is an empty array.
                    ReDim Preserve strArray(keptCount - 1)

                    Return strArray
                End If

            Catch exp As Exception
                logDebug.WriteLine("in getRunHistory(): " & exp.Message)
            End Try

            Return Nothing


        End Function
        ''' <summary>
        ''' Total bytes of all files in the tree; 0 for a name shorter than two characters or when
        ''' an exception is caught.
        ''' </summary>
        Public Function getDirSize(ByVal dirName As String) As Long
            If Len(dirName) < 2 Then
                Return 0L
            End If

            Dim nReturnValue As Long = 0
            Try

                nReturnValue = getDirSize(dirName, "*.*", False, "")

            Catch exp As Exception
                logDebug.WriteLine("in getDireSize() " & exp.ToString)

            End Try
            Return nReturnValue
        End Function
        ''' <summary>
        ''' Sums file sizes for the pattern, skipping paths that contain "index.dat", and adds
        ''' subfolder totals unless noRecurse is set. Returns 0 when exclDir occurs in dirname after
        ''' its first character; an empty exclDir gives IndexOf 0 and excludes nothing. Recursive
        ''' calls pass "" for exclDir, so only the starting folder is tested against it.
        ''' </summary>
        Public Function getDirSize(ByVal dirname As String, ByVal pattern As String, Optional ByVal noRecurse As Boolean = False, Optional ByVal exclDir As String = "") As Long

            If Len(dirname) < 2 Then
                Return 0L
            End If
            If dirname.IndexOf(exclDir) > 0 Then
                Return 0L
            End If

            ' From here on, errors do not reach the caller; execution resumes at the statement
            ' after the one that failed.
            On Error Resume Next
            If Not Directory.Exists(dirname) Then
                Return 0L
            End If
            Dim dirAll() As String
            Dim allfiles() As String
            Dim sDir As String
            Dim sFile As String
            Dim fInfo As FileInfo
            Dim nReturnValue As Long = 0
            dirAll = Nothing
            nReturnValue = 0
            If Not noRecurse Then
                dirAll = Directory.GetDirectories(dirname)

            End If
            allfiles = Directory.GetFiles(dirname, pattern)

            For Each sFile In allfiles
                If sFile.IndexOf("index.dat") < 1 Then
                    fInfo = New FileInfo(sFile)
                    nReturnValue = nReturnValue + fInfo.Length
                    fInfo = Nothing
                Else
                    logDebug.WriteLine("skipping the size addition of index.dat files ..." & sFile)
                End If
            Next
            If IsNothing(dirAll) Then
                Return nReturnValue
            End If
            If dirAll.Length > 0 Then


                For Each sDir In dirAll
                    nReturnValue = nReturnValue + getDirSize(sDir, pattern, False, "")
                Next

            End If
            Return nReturnValue
        End Function
        ''' <summary>
        ''' Returns 0 when no memory.dmp exists in the Windows folder.
        ''' </summary>
        Public Function getSizeDumpFile() As Long
            Dim dmpPath As String = Environment.GetEnvironmentVariable("windir") + "\memory.dmp"
            Dim dumpSize As Long = 0
            If File.Exists(dmpPath) Then
                Dim infoDump As FileInfo = New FileInfo(dmpPath)
                dumpSize = infoDump.Length
                infoDump = Nothing
            End If
            Return dumpSize


        End Function

        Public Function getSizeMiniDump() As Long
            Dim dmPath As String = Environment.GetEnvironmentVariable("windir") + "\minidump"
            Return getDirSize(dmPath)

        End Function


        ''' <summary>
        ''' Deletes memory.dmp with File.Delete directly, so the eraser, age filter and exception
        ''' list do not apply. The size is read first so the success event can report how many bytes
        ''' were freed.
        ''' </summary>
        Public Sub cleanMemoryDumpFile()
            Dim dmpPath As String = Environment.GetEnvironmentVariable("windir") + "\memory.dmp"
            If File.Exists(dmpPath) Then
                Try
                    Dim infoDump As FileInfo = New FileInfo(dmpPath)
                    Dim dumpSize As Long = infoDump.Length

                    Try
                        File.Delete(dmpPath)
                        RaiseEvent fileCleanedSuccessfully(dmpPath, dumpSize)
                    Catch exp1 As Exception
                        RaiseEvent fileCleanError(dmpPath, exp1.ToString)
                        logDebug.WriteLine(exp1.ToString)

                    End Try

                Catch dumpError As Exception
                    logDebug.WriteLine("in CleanMemoryDumpFile: " & dumpError.ToString)
                    Me.logError(Me, "Clean Memory Dump file failed", dumpError.Message)

                End Try
            End If
        End Sub

        ''' <summary>
        ''' Goes through cleanDirectory and deleteFile, so, unlike memory.dmp, these *.dmp files
        ''' respect the exception list, age filter and eraser. Only the top level of the folder is
        ''' cleaned.
        ''' </summary>
        Public Sub cleanMiniDumpDir()
            Dim dmDir As String = Environment.GetEnvironmentVariable("windir") + "\minidump"
            cleanDirectory(dmDir, "*.dmp", True)
        End Sub
        ''' <summary>
        ''' An unset TEMP variable gives Nothing, which cleanDirectory rejects at its length check
        ''' with False.
        ''' </summary>
        Public Overridable Sub clearTemp()
            Dim myTemp As String
            Try

                RaiseEvent cleanUpStarted("clearTemp")
                myTemp = Environment.GetEnvironmentVariable("Temp")
                logDebug.WriteLine("Temp Folder" & myTemp)

                cleanDirectory(myTemp)


                RaiseEvent cleanCompleted("clearTemp")
            Catch exp As Exception

                logDebug.WriteLine("clearTemp: " & exp.ToString)

            Finally
            End Try
        End Sub
        Public Function CheckRecycledBin(ByVal mustDelete As String) As Boolean
        End Function
        ''' <summary>
        ''' Deletes the cache's index.dat through deleteFile first, so it gets the age filter and
        ''' wiping, and is scheduled for deletion at reboot if in use. Then it cleans the whole
        ''' History tree. Exceptions are swallowed, and cleanCompleted is then not raised.
        ''' </summary>
        Public Sub clearIEHistory()
            Try
                RaiseEvent cleanUpStarted("cleanIEHistory")
                Dim myHistory As String, myTempInternetFolder As String
                myHistory = Environment.GetFolderPath(Environment.SpecialFolder.History)
                logDebug.WriteLine("in CleanIEHistory(): " & myHistory)
                myTempInternetFolder = Environment.GetFolderPath(Environment.SpecialFolder.InternetCache)
                Dim fileIndexData As String = Path.Combine(myTempInternetFolder, "Content.IE5\index.dat")
                If File.Exists(fileIndexData) Then
                    logDebug.WriteLine("cleanout " & fileIndexData)
                    Me.deleteFile(fileIndexData)

                End If
                cleanDirectory(myHistory)
                logDebug.WriteLine("After calling cleanDirectory(" & myHistory & ")")
                RaiseEvent cleanCompleted("cleanIEHistory")
            Catch exp As Exception

            End Try

        End Sub

        ''' <summary>
        ''' Wraps clearIEHistory, so listeners see clearHistory events around the cleanIEHistory
        ''' pair.
        ''' </summary>
        Public Overridable Sub clearHistory()
            Try

                RaiseEvent cleanUpStarted("clearHistory")
                clearIEHistory()
                RaiseEvent cleanCompleted("clearHistory")

            Catch exp As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Sets attributes on files in subfolders first, then on files in d. The result reflects
        ''' only the last file handled in d itself: True if it succeeded, False if it failed or if d
        ''' has no files. Listing errors for d reach the caller.
        ''' </summary>
        Private Function setFileAttribute(ByVal d As String, ByVal fAt As FileAttribute) As Boolean
            Dim [continue] As Boolean = False

            Dim filex() As String = Directory.GetFiles(d)
            Dim dirs() As String = Directory.GetDirectories(d)
            If dirs.Length > 0 Then
                For Each subD As String In dirs
                    setFileAttribute(subD, fAt)
                Next
            End If
            For Each sx As String In filex
                Try
                    Dim nf As FileInfo = New FileInfo(sx)
                    logDebug.WriteLine("in setFileAttribute: " & nf.Name)
                    File.SetAttributes(sx, fAt)
                    [continue] = True
                Catch exp As Exception
                    [continue] = False
                End Try
            Next

            Return [continue]

        End Function
    End Class

End Namespace
