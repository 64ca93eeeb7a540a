<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ezSplitPanelH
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
    Friend WithEvents toolPanel As System.Windows.Forms.Panel
    Friend WithEvents mainPanel As System.Windows.Forms.Panel
    Friend WithEvents topPanel As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents bottomPanel As System.Windows.Forms.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.toolPanel = New System.Windows.Forms.Panel
        Me.mainPanel = New System.Windows.Forms.Panel
        Me.bottomPanel = New System.Windows.Forms.Panel
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.topPanel = New System.Windows.Forms.Panel
        Me.mainPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'toolPanel
        '
        Me.toolPanel.BackColor = System.Drawing.SystemColors.GrayText
        Me.toolPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.toolPanel.Location = New System.Drawing.Point(0, 0)
        Me.toolPanel.Name = "toolPanel"
        Me.toolPanel.Size = New System.Drawing.Size(288, 24)
        Me.toolPanel.TabIndex = 0
        '
        'mainPanel
        '
        Me.mainPanel.Controls.Add(Me.bottomPanel)
        Me.mainPanel.Controls.Add(Me.Splitter1)
        Me.mainPanel.Controls.Add(Me.topPanel)
        Me.mainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mainPanel.Location = New System.Drawing.Point(0, 24)
        Me.mainPanel.Name = "mainPanel"
        Me.mainPanel.Size = New System.Drawing.Size(288, 216)
        Me.mainPanel.TabIndex = 1
        '
        'bottomPanel
        '
        Me.bottomPanel.BackColor = System.Drawing.SystemColors.GrayText
        Me.bottomPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bottomPanel.Location = New System.Drawing.Point(0, 136)
        Me.bottomPanel.Name = "bottomPanel"
        Me.bottomPanel.Size = New System.Drawing.Size(288, 80)
        Me.bottomPanel.TabIndex = 2
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 128)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(288, 8)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'topPanel
        '
        Me.topPanel.BackColor = System.Drawing.Color.White
        Me.topPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.topPanel.Location = New System.Drawing.Point(0, 0)
        Me.topPanel.Name = "topPanel"
        Me.topPanel.Size = New System.Drawing.Size(288, 128)
        Me.topPanel.TabIndex = 0
        '
        'ezSplitPanelH
        '
        Me.Controls.Add(Me.mainPanel)
        Me.Controls.Add(Me.toolPanel)
        Me.Name = "ezSplitPanelH"
        Me.Size = New System.Drawing.Size(288, 240)
        Me.mainPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
