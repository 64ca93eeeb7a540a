Imports System.ComponentModel

Public Class FormUndockable
    Inherits System.Windows.Forms.Form

    Protected dockChild As iDockable
    Public Sub New()
        MyBase.new()
        InitializeComponent()

    End Sub


    Public Sub addControl(ByVal ctl As System.Windows.Forms.Control)

        'First take care of the main panel
        If MainPanel.Controls.Count > 0 Then
            MainPanel.Controls.Clear()
        End If
        MainPanel.Controls.Add(ctl)
        ctl.Dock = Windows.Forms.DockStyle.Fill

        'Identify iDockable component
        If TypeOf (ctl) Is iDockable Then
            dockChild = CType(ctl, iDockable)
            Me.Text = dockChild.getTitle
        End If

    End Sub
    ''' <summary>
    ''' Dropping dockChild lets the next close go ahead instead of being cancelled.
    ''' </summary>
    Public Sub removeControl()
        Try
    
            Me.MainPanel.Controls.Clear()
            'Set dock child to null
            dockChild = Nothing

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' With a dockable child, the close is cancelled before the child is asked to close, so the
    ''' window stays open even if that call fails.
    ''' </summary>
    Private Sub FormUndockable_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not IsNothing(dockChild) Then
            Try

                'Prevent from closing and call the Closing event
                e.Cancel = True
                dockChild.closeRequested()

            Catch ex As Exception
            End Try
        Else

            'No redock option
        End If

    End Sub

    ''' <summary>
    ''' Disabling first makes the blink run once per activation, and Activated turns it back on.
    ''' Four passes of 900 ms, awaited so the window keeps painting and the blink shows.
    ''' </summary>
    Private Async Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'Stop the timer
        Timer1.Enabled = False
        'Flash the status text
        Dim WarningText As String = Me.StatusBar1.Text()
        Dim F As Short = 0
        For F = 0 To 3
            Me.StatusBar1.Text() = WarningText
            Await System.Threading.Tasks.Task.Delay(450)
            Me.StatusBar1.Text() = ""
            Await System.Threading.Tasks.Task.Delay(450)
        Next

        'Restore the status text
        Me.StatusBar1.Text() = WarningText

    End Sub

    Private Sub FormUndockable_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        'Start the timer
        Timer1.Enabled = True
    End Sub
End Class
