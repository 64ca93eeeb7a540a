Imports System.Windows.Forms

''' <summary>
''' The left area is resized by the splitter, and the right area fills whatever width remains.
''' </summary>
Public Class ezSplitPanelV
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    Public Function getLeftPanel() As Panel
        Return leftPanel
    End Function
    Public Function getRightPanel() As Panel
        Return rightPanel
    End Function

End Class
