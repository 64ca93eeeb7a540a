''' <summary>
''' A tool strip on top, a top area resized by the splitter, and a bottom area filling the rest.
''' </summary>
Public Class ezSplitPanelH
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    'Add methods to expose internal objects
    Public Function getToolPanel() As Panel
        Return toolPanel
    End Function
    Public Function getTopPanel() As Panel
        Return topPanel
    End Function
    Public Function getBottomPanel() As Panel
        Return bottomPanel
    End Function

End Class
