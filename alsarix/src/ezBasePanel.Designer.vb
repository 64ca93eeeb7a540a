Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ezBasePanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Protected Friend WithEvents PaneCaption1 As alsarix.PaneCaption
    Protected Friend WithEvents ImgListBase As System.Windows.Forms.ImageList
    Friend WithEvents tbExit As System.Windows.Forms.ToolBarButton
    Protected Friend WithEvents ToolBarBase As System.Windows.Forms.ToolBar
    Protected Friend WithEvents mainPane As System.Windows.Forms.Panel
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ezBasePanel))
        Me.PaneCaption1 = New PaneCaption
        Me.ToolBarBase = New System.Windows.Forms.ToolBar
        Me.tbExit = New System.Windows.Forms.ToolBarButton
        Me.ImgListBase = New System.Windows.Forms.ImageList(Me.components)
        Me.mainPane = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'PaneCaption1
        '
        Me.PaneCaption1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PaneCaption1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.PaneCaption1.Location = New System.Drawing.Point(0, 0)
        Me.PaneCaption1.Name = "PaneCaption1"
        Me.PaneCaption1.Size = New System.Drawing.Size(392, 20)
        Me.PaneCaption1.TabIndex = 0
        Me.PaneCaption1.Text = "PaneCaption1"
        '
        'ToolBarBase
        '
        Me.ToolBarBase.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbExit})
        Me.ToolBarBase.ButtonSize = New System.Drawing.Size(20, 20)
        Me.ToolBarBase.DropDownArrows = True
        Me.ToolBarBase.ImageList = Me.ImgListBase
        Me.ToolBarBase.Location = New System.Drawing.Point(0, 20)
        Me.ToolBarBase.Name = "ToolBarBase"
        Me.ToolBarBase.ShowToolTips = True
        Me.ToolBarBase.Size = New System.Drawing.Size(392, 28)
        Me.ToolBarBase.TabIndex = 1
        '
        'tbExit
        '
        Me.tbExit.ImageIndex = 0
        Me.tbExit.Tag = "Exit"
        Me.tbExit.ToolTipText = "Click to close this Panel"
        '
        'ImgListBase
        '
        Me.ImgListBase.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImgListBase.ImageStream = CType(resources.GetObject("ImgListBase.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBase.TransparentColor = System.Drawing.Color.Transparent
        '
        'mainPane
        '
        Me.mainPane.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mainPane.Location = New System.Drawing.Point(0, 48)
        Me.mainPane.Name = "mainPane"
        Me.mainPane.Size = New System.Drawing.Size(392, 176)
        Me.mainPane.TabIndex = 2
        '
        'ezSamBasePanel
        '
        Me.Controls.Add(Me.mainPane)
        Me.Controls.Add(Me.ToolBarBase)
        Me.Controls.Add(Me.PaneCaption1)
        Me.Name = "ezSamBasePanel"
        Me.Size = New System.Drawing.Size(392, 224)
        Me.ResumeLayout(False)

    End Sub

End Class
