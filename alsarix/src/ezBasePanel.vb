' Base user control for panels that runs the overridable setupToolbar hook on load. It marks its
' caption active or inactive as focus comes and goes, and raises Closing when a toolbar button
' tagged "Exit" is clicked.
Imports System.Windows.Forms
Public Class ezBasePanel
    Inherits System.Windows.Forms.UserControl
    Public Event Closing(ByVal sender As Object, ByVal obj As Object)
    Public Event GeneralEvent(ByVal sender As Object, ByVal e As Object)

    Protected Overridable Sub ToolBarBase_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBarBase.ButtonClick
        ' Untagged buttons are ignored and any tag other than "Exit" does nothing here, so
        ' subclasses needing more buttons override this handler.
        If Not IsNothing(e.Button.Tag) Then
            Dim tag As String = e.Button.Tag
            Select Case tag
                Case "Exit"
                    RaiseEvent Closing(Me, Nothing)
                Case Else

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Empty hook, called once from Load, that subclasses override to add toolbar buttons.
    ''' </summary>
    Protected Overridable Sub setupToolbar()
    End Sub

    Public Sub setCaption(ByVal caption As String)
        PaneCaption1.Text = caption
    End Sub

    Private Sub ezSamBasePanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setupToolbar()
    End Sub

    Private Sub ezSamBasePanel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        PaneCaption1.Active = True
    End Sub

    Private Sub ezSamBasePanel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        PaneCaption1.Active = False
    End Sub

End Class
