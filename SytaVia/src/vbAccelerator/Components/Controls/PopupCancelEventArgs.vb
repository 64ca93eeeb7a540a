Namespace vbAccelerator.Components.Controls


    ''' <summary>
    ''' Carries only the form that was closed.
    ''' </summary>
    Public Class PopupClosedEventArgs
        Inherits EventArgs
        Private m_popup As System.Windows.Forms.Form = Nothing

        Public ReadOnly Property Popup() As System.Windows.Forms.Form
            Get
                Return m_popup
            End Get
        End Property
        Public Sub New(ByVal popup As System.Windows.Forms.Form)
            MyBase.New()
            m_popup = popup
        End Sub
    End Class
    ''' <summary>
    ''' Cancel starts False. A handler sets it to True to ask that the cancel not go ahead.
    ''' </summary>
    Public Class PopupCancelEventArgs
        Inherits EventArgs
        Private m_cancel As Boolean = False
        Private location As Drawing.Point
        Private m_popup As System.Windows.Forms.Form = Nothing

        Public Sub New(ByVal popup As System.Windows.Forms.Form, ByVal location As Drawing.Point)
            MyBase.New()
            m_popup = popup
            Me.location = location
            m_cancel = False
        End Sub
        Public ReadOnly Property Popup() As System.Windows.Forms.Form
            Get
                Return m_popup
            End Get
        End Property
        ''' <summary>
        ''' The point passed to the constructor; it is not refreshed later.
        ''' </summary>
        Public ReadOnly Property CursorLocation() As Drawing.Point
            Get
                Return location
            End Get
        End Property

        Public Property Cancel() As Boolean
            Get
                Return m_cancel
            End Get
            Set(ByVal Value As Boolean)
                m_cancel = Value
            End Set
        End Property

    End Class


End Namespace
