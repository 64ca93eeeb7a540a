''' <summary>
''' Caption bar of a pane: its Text drawn on a coloured band. Active switches the band to the
''' active colours, as the owner's focus comes and goes.
''' </summary>
Public Class PaneCaption
    Inherits System.Windows.Forms.Control

    Private mActive As Boolean = False

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        Height = 20
    End Sub

    Public Property Active() As Boolean
        Get
            Return mActive
        End Get
        Set(ByVal value As Boolean)
            mActive = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim back As Color = If(mActive, SystemColors.ActiveCaption, SystemColors.InactiveCaption)
        Dim fore As Color = If(mActive, SystemColors.ActiveCaptionText, SystemColors.InactiveCaptionText)
        e.Graphics.Clear(back)
        TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
    End Sub
End Class
