<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ezSplitPanelV
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents leftPanel As System.Windows.Forms.Panel
    Friend WithEvents ezSplitter As System.Windows.Forms.Splitter

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents rightPanel As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.leftPanel = New System.Windows.Forms.Panel
        Me.ezSplitter = New System.Windows.Forms.Splitter
        Me.rightPanel = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'leftPanel
        '
        Me.leftPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.leftPanel.Location = New System.Drawing.Point(0, 0)
        Me.leftPanel.Name = "leftPanel"
        Me.leftPanel.Size = New System.Drawing.Size(160, 152)
        Me.leftPanel.TabIndex = 0
        '
        'ezSplitter
        '
        Me.ezSplitter.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ezSplitter.Location = New System.Drawing.Point(160, 0)
        Me.ezSplitter.Name = "ezSplitter"
        Me.ezSplitter.Size = New System.Drawing.Size(8, 152)
        Me.ezSplitter.TabIndex = 1
        Me.ezSplitter.TabStop = False
        '
        'rightPanel
        '
        Me.rightPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rightPanel.Location = New System.Drawing.Point(168, 0)
        Me.rightPanel.Name = "rightPanel"
        Me.rightPanel.Size = New System.Drawing.Size(200, 152)
        Me.rightPanel.TabIndex = 2
        '
        'ezSplitPanelV
        '
        Me.Controls.Add(Me.rightPanel)
        Me.Controls.Add(Me.ezSplitter)
        Me.Controls.Add(Me.leftPanel)
        Me.Name = "ezSplitPanelV"
        Me.Size = New System.Drawing.Size(368, 152)
        Me.ResumeLayout(False)

    End Sub

End Class
