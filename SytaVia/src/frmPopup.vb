Partial Public Class frmPopup
    Inherits System.Windows.Forms.Form

    Private m_selectedItem As String = ""

    ''' <summary>
    ''' Button re-enabled when this popup closes; stays Nothing if the hosted control cannot supply
    ''' one.
    ''' </summary>
    Private butID As Button
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Public Sub New(ByVal ctrl As ctlCleanUpSpecific)

        Me.New()

        Me.addCleanControl(ctrl)
        ' If getButton throws, no button is re-enabled on close.
        Try
            butID = ctrl.getButton
        Catch ex As Exception
            butID = Nothing
        End Try

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        ' Draw an outline around the form.

        Dim rc As Rectangle = Me.ClientRectangle
        ' DrawRectangle covers Width+1 by Height+1 pixels, so shrinking by one keeps the right and
        ' bottom edges visible.
        rc.Width -= 1
        rc.Height -= 1
        e.Graphics.DrawRectangle(System.Drawing.SystemPens.ControlDark, rc)
    End Sub

    Private Sub selectItem()
        Me.Close()

    End Sub
    Public Property SelectedItem() As String
        Get
            Return m_selectedItem
        End Get
        Set(ByVal Value As String)
            m_selectedItem = Value
        End Set
    End Property


    Public Sub addCleanControl(ByVal ctrl As ctlCleanUpSpecific)
        Me.Height = ctrl.Height + 5
        Me.Width = ctrl.Width + 5

        ' Only one control is hosted at a time; any earlier one is removed first.
        If Me.Controls.Count > 0 Then
            Me.Controls.Clear()
        End If
        Me.Controls.Add(ctrl)
        ctrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Refresh()
        AddHandler ctrl.eventOccured, AddressOf Me.handleEvent
    End Sub

    Public Sub addCleanControl(ByVal ctrl As Control)
        Me.Height = ctrl.Height + 5
        Me.Width = ctrl.Width + 5

        If Me.Controls.Count > 0 Then
            Me.Controls.Clear()
        End If
        Me.Controls.Add(ctrl)
        ctrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Refresh()
        If TypeOf (ctrl) Is Ievent Then
            AddHandler CType(ctrl, Ievent).eventOccured, AddressOf Me.handleEvent
        End If
    End Sub
    ''' <summary>
    ''' Records the chosen action before closing so callers can read SelectedItem afterwards.
    ''' </summary>
    Public Sub handleEvent(ByVal sender As Object, ByVal actionID As String)
        SelectedItem = actionID
        Me.Close()
    End Sub
    ''' <summary>
    ''' Hides rather than closes, so the form can be shown again.
    ''' </summary>
    Public Sub handleHideEvent(ByVal sender As Object, ByVal actionID As String)
        SelectedItem = actionID
        Me.Hide()
    End Sub

    Private Sub frmPopup_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not IsNothing(butID) Then
            butID.Enabled = True
        End If
    End Sub
End Class
