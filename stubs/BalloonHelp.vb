' Stand-in for the outside Balloon.NET balloon tip: it hands the tip on to a Windows Forms
' ToolTip shown as a balloon.
Namespace Balloon.NET

    Public Class BalloonHelp
        Public Property Font As Font = Control.DefaultFont
        Public Property ForeColor As Color = SystemColors.InfoText
        Public Property Timeout As Integer = 5000
        Public Property EnableTimeout As Boolean = True
        Public Property Text As String = ""
        Public Property Caption As String = ""

        Public Sub ShowBalloon(ByVal c As Control)
            Dim tip As New ToolTip With {.IsBalloon = True, .ToolTipTitle = Caption, .ForeColor = ForeColor}
            If EnableTimeout Then
                tip.Show(Text, c, c.Width \ 2, c.Height \ 2, Timeout)
            Else
                tip.Show(Text, c, c.Width \ 2, c.Height \ 2)
            End If
        End Sub
    End Class

End Namespace
