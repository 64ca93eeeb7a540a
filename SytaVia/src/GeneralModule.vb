Module GeneralModule

    Public ReadOnly patchConfigFile As String = IO.Path.Combine(SamHistoryWiper.Repository, "lpatch.pch")
    Public Function getExecutable(ByVal ProcessValue As String) As String
        Dim tmp As String = ProcessValue
        If tmp.StartsWith("""") Then
            tmp = tmp.Trim(""""c)
        End If

        Dim index As Integer

        ' A '/' marks the first switch; cutting at index-1 also drops the space before it, e.g.
        ' "C:\app.exe /s" becomes "C:\app.exe".
        index = tmp.LastIndexOf("/")
        Try
            If index > 1 Then
                tmp = tmp.Substring(0, index - 1)
            Else
                ' Without a switch, keep up to the end of the extension, e.g. "notepad.exe a.txt"
                ' becomes "notepad.exe".
                index = getExtensionIndex(tmp)
                If index > 0 Then
                    tmp = tmp.Substring(0, index + 4)
                End If
            End If
        Catch ex As Exception

        End Try
        tmp = tmp.Trim(""""c)
        ' Only a drive-letter path such as "C:\..." is returned as is; anything else is searched
        ' for.
        If Not (Mid(tmp, 2, 2) = ":\") Then
            Return getFullfilePath(tmp)
        End If
        Return tmp
    End Function


    ''' <summary>
    ''' The extensions are checked in this fixed order, and the first one found wins. The match
    ''' ignores case. Returns -1 if none matches.
    ''' </summary>
    Public Function getExtensionIndex(ByVal filename As String) As Integer
        Dim i As Integer = -1
        filename = LCase(filename)
        i = filename.LastIndexOf(".exe")
        If i > -1 Then
            Return i
        End If
        i = filename.LastIndexOf(".com")
        If i > -1 Then
            Return i
        End If

        i = filename.LastIndexOf(".bat")
        If i > -1 Then
            Return i
        End If

        i = filename.LastIndexOf(".cmd")
        If i > -1 Then
            Return i
        End If
        i = filename.LastIndexOf(".dll")
        If i > -1 Then
            Return i
        End If

        i = filename.LastIndexOf(".vbs")
        If i > -1 Then
            Return i
        End If

        Return i

    End Function

    ''' <summary>
    ''' Searched in order: system folder, then windir, then Temp. If the file is not found, the
    ''' input comes back unchanged.
    ''' </summary>
    Public Function getFullfilePath(ByVal fl As String) As String
        Dim tmp As String

        tmp = IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.System), fl)

        If IO.File.Exists(tmp) Then
            Return tmp
        End If

        tmp = IO.Path.Combine(System.Environment.GetEnvironmentVariable("windir"), fl)
        If IO.File.Exists(tmp) Then
            Return tmp
        End If

        tmp = IO.Path.Combine(System.Environment.GetEnvironmentVariable("Temp"), fl)
        If IO.File.Exists(tmp) Then
            Return tmp
        End If

        Return fl

    End Function

End Module
