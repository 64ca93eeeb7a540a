Imports System.Reflection
Imports Microsoft.Win32
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A test's own Windows-like folders in a fresh folder: Temp, windir, ApplicationData and
''' LocalApplicationData point at "C:\..." names under it, joined with "\" as the code joins them.
''' </summary>
Public Class Sandbox
    Implements IDisposable

    ''' <summary>
    ''' Base gets a new GUID in "N" form (32 hex digits, no hyphens) for each Sandbox, so two
    ''' sandboxes never share a folder, and Dispose can delete it whole.
    ''' </summary>
    Public ReadOnly Base As String = Path.Combine(Path.GetTempPath(), "sytavia-tests", Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Drive is a real folder named "C:" inside Base. The folders below join onto it with a literal
    ''' "\", not Path.Combine, so they come out as the same strings the code under test builds by
    ''' that concatenation.
    ''' </summary>
    Public ReadOnly Drive As String = Path.Combine(Base, "C:")
    Public ReadOnly Temp As String = Drive & "\Temp"
    Public ReadOnly WinDir As String = Drive & "\Windows"
    Public ReadOnly AppData As String = Drive & "\AppData\Roaming"
    Public ReadOnly LocalData As String = Drive & "\AppData\Local"
    Public ReadOnly Log As com.alsarix.toolbox.samToolBox.clsLog

    Public Sub New()
        ' All four folders are created before any environment variable points at them, so code
        ' that reads the variables finds them present.
        For Each d As String In {Temp, WinDir, AppData, LocalData}
            Directory.CreateDirectory(d)
        Next
        ' These variables are process-wide and each new Sandbox overwrites them, which is one
        ' reason the assembly turns off test parallelization. On Mono under Unix, XDG_CONFIG_HOME
        ' and XDG_DATA_HOME are what Environment.GetFolderPath returns for ApplicationData and
        ' LocalApplicationData.
        Environment.SetEnvironmentVariable("Temp", Temp)
        Environment.SetEnvironmentVariable("windir", WinDir)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", AppData)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", LocalData)
        ' The log file sits inside Base, so it is removed with the sandbox.
        Log = New com.alsarix.toolbox.samToolBox.clsLog(Path.Combine(Base, "debug.log"))
    End Sub

    ''' <summary>Writes a file of the given size, making its folder.</summary>
    Public Shared Function MakeFile(ByVal file As String, Optional ByVal size As Integer = 10) As String
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        ' The array's upper bound is size - 1, so the default size 10 gives Byte(9), ten zero
        ' bytes, and size 0 gives an empty file.
        IO.File.WriteAllBytes(file, New Byte(size - 1) {})
        Return file
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Recursive delete removes every file a test made under Base. The environment variables
        ' are left as set until the next Sandbox overwrites them.
        Directory.Delete(Base, True)
    End Sub
End Class

Public Module TestUI
    ''' <summary>Raises a control's Click as a user's click does.</summary>
    Public Sub Click(ByVal c As Control)
        ' OnClick is protected, so reflection calls it on the control's runtime type. This fires
        ' the Click handlers without the control being shown or a mouse message being sent.
        c.GetType().GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    Public Sub ClickToolBar(ByVal bar As ToolBar, ByVal button As ToolBarButton)
        ' OnButtonClick raises ButtonClick for whatever button is passed, even one that is not in
        ' bar.Buttons.
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(bar, {New ToolBarButtonClickEventArgs(button)})
    End Sub

    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        ' Searches all descendants by Name and takes the first match. No match throws
        ' IndexOutOfRangeException, and a match of another type throws InvalidCastException.
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    Public Sub RunSql(ByVal db As String, ByVal ParamArray statements() As String)
        ' Each call opens its own connection, and SQLite creates the database file if it is
        ' missing.
        Using conn As New SqliteConnection("Data Source=" & db & ";Version=3;")
            conn.Open()
            ' Statements run in order, each in SQLite's autocommit mode. The first failure throws
            ' and stops the rest, while earlier statements stay applied.
            For Each st As String In statements
                Using cmd As New SqliteCommand(st, conn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    Public Function CountRows(ByVal db As String, ByVal table As String) As Long
        Using conn As New SqliteConnection("Data Source=" & db & ";Version=3;")
            conn.Open()
            Using cmd As New SqliteCommand("SELECT COUNT(*) FROM " & table, conn)
                ' COUNT(*) comes back as a 64-bit integer in an Object, which CLng unboxes.
                Return CLng(cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>Writes string values under an HKCU or HKLM key; DeleteKey removes the test's key.</summary>
    Public Sub SetValues(ByVal root As RegistryKey, ByVal key As String, ByVal ParamArray nameValues() As String)
        Using k As RegistryKey = root.CreateSubKey(key)
            ' Arguments are read as name, value pairs. For "a", "cmd\1", "MRUList", "ba", the loop
            ' runs with i = 0 and i = 2, writing two values.
            For i As Integer = 0 To nameValues.Length - 1 Step 2
                k.SetValue(nameValues(i), nameValues(i + 1))
            Next
        End Using
    End Sub

    Public Sub DeleteKey(ByVal root As RegistryKey, ByVal key As String)
        ' Passing False makes a missing key a no-op rather than an error.
        root.DeleteSubKeyTree(key, False)
    End Sub
End Module

''' <summary>
''' Answers the message boxes that open while it lives, recording their captions.
''' </summary>
Public Class MessageBoxes
    Implements IDisposable

    Public ReadOnly Captions As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    ''' <summary>
    ''' A WinForms timer ticks on the UI thread only while messages are pumped, as during a modal
    ''' dialog's loop. It starts enabled, so answering begins as soon as the object is built.
    ''' </summary>
    Private WithEvents closer As New Timer With {.Interval = 50, .Enabled = True}

    Private Sub closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles closer.Tick
        ' ToArray takes a snapshot, because setting DialogResult closes the form and changes
        ' OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If f.Modal AndAlso f.GetType().Name.Contains("MessageBox") Then
                Captions.Add(f.Text)
                ' Setting DialogResult on a modal form ends its ShowDialog with Answer as the
                ' result.
                f.DialogResult = Answer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' After disposal no further boxes are answered or recorded.
        closer.Dispose()
    End Sub
End Class
