' Stand-in for the outside VbPowerPack controls (the PowerPacks can't be had here): an image
' button and a panel filled with a colour blend, with the members the program's designers set.
Imports System.Drawing.Drawing2D

Namespace VbPowerPack

    Public Enum ImageButtonSizeMode
        Normal = 0
        StretchImage = 1
        Stretch = 2
    End Enum

    ''' <summary>
    ''' A button drawn as an image: NormalImage, HoverImage under the mouse, PressedImage while
    ''' pressed, and its Text placed by TextAlign.
    ''' </summary>
    Public Class ImageButton
        Inherits Button

        Private mNormal, mPressed, mHover As Image
        Private mSizeMode As ImageButtonSizeMode = ImageButtonSizeMode.Normal
        Private hovering, pressed As Boolean

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Public Property NormalImage() As Image
            Get
                Return mNormal
            End Get
            Set(ByVal value As Image)
                mNormal = value
                Invalidate()
            End Set
        End Property

        Public Property PressedImage() As Image
            Get
                Return mPressed
            End Get
            Set(ByVal value As Image)
                mPressed = value
            End Set
        End Property

        Public Property HoverImage() As Image
            Get
                Return mHover
            End Get
            Set(ByVal value As Image)
                mHover = value
            End Set
        End Property

        Public Property SizeMode() As ImageButtonSizeMode
            Get
                Return mSizeMode
            End Get
            Set(ByVal value As ImageButtonSizeMode)
                mSizeMode = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            hovering = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            hovering = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            pressed = True
            Invalidate()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            pressed = False
            Invalidate()
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            Dim img As Image = mNormal
            If pressed AndAlso mPressed IsNot Nothing Then
                img = mPressed
            ElseIf hovering AndAlso mHover IsNot Nothing Then
                img = mHover
            End If
            If img IsNot Nothing Then
                Select Case mSizeMode
                    Case ImageButtonSizeMode.StretchImage
                        e.Graphics.DrawImage(img, ClientRectangle)
                    Case ImageButtonSizeMode.Stretch
                        Dim scale As Single = Math.Min(CSng(Width / img.Width), CSng(Height / img.Height))
                        Dim w As Integer = CInt(img.Width * scale), h As Integer = CInt(img.Height * scale)
                        e.Graphics.DrawImage(img, (Width - w) \ 2, (Height - h) \ 2, w, h)
                    Case Else
                        e.Graphics.DrawImage(img, (Width - img.Width) \ 2, (Height - img.Height) \ 2, img.Width, img.Height)
                End Select
            End If
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, AlignFlags(TextAlign))
        End Sub

        Private Shared Function AlignFlags(ByVal align As ContentAlignment) As TextFormatFlags
            Dim flags As TextFormatFlags = TextFormatFlags.WordBreak
            Select Case align
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                    flags = flags Or TextFormatFlags.Top
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                    flags = flags Or TextFormatFlags.Bottom
                Case Else
                    flags = flags Or TextFormatFlags.VerticalCenter
            End Select
            Select Case align
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                    flags = flags Or TextFormatFlags.Left
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    flags = flags Or TextFormatFlags.Right
                Case Else
                    flags = flags Or TextFormatFlags.HorizontalCenter
            End Select
            Return flags
        End Function
    End Class

    Public Enum BlendStyle
        Vertical
    End Enum

    ''' <summary>A blend from one colour to another in the given direction.</summary>
    Public Class BlendFill
        Public ReadOnly Style As BlendStyle
        Public ReadOnly StartColor As Color
        Public ReadOnly FinishColor As Color

        Public Sub New(ByVal style As BlendStyle, ByVal startColor As Color, ByVal finishColor As Color)
            Me.Style = style
            Me.StartColor = startColor
            Me.FinishColor = finishColor
        End Sub
    End Class

    ''' <summary>A panel whose background is painted with its Blend.</summary>
    Public Class ShadowBlendPanel
        Inherits Panel

        Private mBlend As BlendFill

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public Property Blend() As BlendFill
            Get
                Return mBlend
            End Get
            Set(ByVal value As BlendFill)
                mBlend = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If mBlend Is Nothing OrElse Width < 1 OrElse Height < 1 Then
                MyBase.OnPaintBackground(e)
                Return
            End If
            Using brush As New LinearGradientBrush(ClientRectangle, mBlend.StartColor, mBlend.FinishColor, LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(brush, ClientRectangle)
            End Using
        End Sub
    End Class

End Namespace
