' A password dialog that hides rather than closes, recording in isCanceled which button dismissed
' it; setStage shows the confirm-password panel for first-time and change modes and hides it for
' authentication.
Partial Public Class FormPassword
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Friend isCanceled As Boolean = False
    Private Sub ButCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCancel.Click
        isCanceled = True
        ' Hiding keeps the instance alive so callers can still read isCanceled.
        Me.Hide()
    End Sub

    Public Sub setStage(ByVal status As String)
        ' LCase makes matching case-insensitive; any other status leaves the panel unchanged.
        Select Case LCase(status)
            Case "firsttime"
                pnConfirmPassword.Visible = True
            Case "changepassword"
                pnConfirmPassword.Visible = True
            Case "authenticate"
                pnConfirmPassword.Visible = False
        End Select
    End Sub

    Private Sub ButOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOK.Click
        isCanceled = False
        Me.Hide()
    End Sub
End Class
