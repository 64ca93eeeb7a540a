Partial Class ctlCleanUpSpecific
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PaneCaption1 As PaneCaption
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents butCache As System.Windows.Forms.Button
    Friend WithEvents ButHistory As System.Windows.Forms.Button
    Friend WithEvents butCookies As System.Windows.Forms.Button
    Friend WithEvents PanelText As System.Windows.Forms.Panel
    Friend WithEvents chkDisable As System.Windows.Forms.CheckBox
    Friend WithEvents LabMsg As System.Windows.Forms.Label
    Friend WithEvents ButCleanAll As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ctlCleanUpSpecific))
        Me.PaneCaption1 = New SytaVia.PaneCaption
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ButCleanAll = New System.Windows.Forms.Button
        Me.butCookies = New System.Windows.Forms.Button
        Me.ButHistory = New System.Windows.Forms.Button
        Me.butCache = New System.Windows.Forms.Button
        Me.PanelText = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.chkDisable = New System.Windows.Forms.CheckBox
        Me.LabMsg = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.PanelText.SuspendLayout()
        Me.SuspendLayout()
        '
        'PaneCaption1
        '
        Me.PaneCaption1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PaneCaption1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.PaneCaption1.Location = New System.Drawing.Point(0, 0)
        Me.PaneCaption1.Name = "PaneCaption1"
        Me.PaneCaption1.Size = New System.Drawing.Size(268, 20)
        Me.PaneCaption1.TabIndex = 1
        Me.PaneCaption1.Text = "Browser Cleanup Specific"
        Me.ToolTip1.SetToolTip(Me.PaneCaption1, "To close this window just select any other components from Easy Spaceguard screen"& _
                "")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.ButCleanAll)
        Me.Panel1.Controls.Add(Me.butCookies)
        Me.Panel1.Controls.Add(Me.ButHistory)
        Me.Panel1.Controls.Add(Me.butCache)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(268, 52)
        Me.Panel1.TabIndex = 2
        '
        'ButCleanAll
        '
        Me.ButCleanAll.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButCleanAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButCleanAll.Location = New System.Drawing.Point(84, 29)
        Me.ButCleanAll.Name = "ButCleanAll"
        Me.ButCleanAll.Size = New System.Drawing.Size(96, 23)
        Me.ButCleanAll.TabIndex = 3
        Me.ButCleanAll.Text = "Clean All"
        Me.ToolTip1.SetToolTip(Me.ButCleanAll, "This will clean all areas of the browser including Cache, Cookies, History and vi" & _
                "sited links")
        '
        'butCookies
        '
        Me.butCookies.Dock = System.Windows.Forms.DockStyle.Top
        Me.butCookies.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCookies.Location = New System.Drawing.Point(84, 0)
        Me.butCookies.Name = "butCookies"
        Me.butCookies.Size = New System.Drawing.Size(96, 28)
        Me.butCookies.TabIndex = 2
        Me.butCookies.Text = "Cookies"
        Me.ToolTip1.SetToolTip(Me.butCookies, "Clean all cookies, please use care with this button")
        '
        'ButHistory
        '
        Me.ButHistory.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButHistory.Location = New System.Drawing.Point(180, 0)
        Me.ButHistory.Name = "ButHistory"
        Me.ButHistory.Size = New System.Drawing.Size(88, 52)
        Me.ButHistory.TabIndex = 1
        Me.ButHistory.Text = "History and visited links"
        Me.ToolTip1.SetToolTip(Me.ButHistory, "Clean selected browser history files")
        '
        'butCache
        '
        Me.butCache.Dock = System.Windows.Forms.DockStyle.Left
        Me.butCache.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCache.ForeColor = System.Drawing.SystemColors.ControlText
        Me.butCache.Location = New System.Drawing.Point(0, 0)
        Me.butCache.Name = "butCache"
        Me.butCache.Size = New System.Drawing.Size(84, 52)
        Me.butCache.TabIndex = 0
        Me.butCache.Text = "Internet Files Cache"
        Me.ToolTip1.SetToolTip(Me.butCache, "Clean the temporary cache files from the selected browser.")
        '
        'PanelText
        '
        Me.PanelText.BackColor = System.Drawing.Color.Transparent
        Me.PanelText.Controls.Add(Me.PictureBox1)
        Me.PanelText.Controls.Add(Me.chkDisable)
        Me.PanelText.Controls.Add(Me.LabMsg)
        Me.PanelText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelText.Location = New System.Drawing.Point(0, 72)
        Me.PanelText.Name = "PanelText"
        Me.PanelText.Size = New System.Drawing.Size(268, 60)
        Me.PanelText.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.PanelText, "To close this popup just select any other area of Easy SpaceGuard's screen.")
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBox1.Location = New System.Drawing.Point(240, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(28, 28)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'chkDisable
        '
        Me.chkDisable.Dock = System.Windows.Forms.DockStyle.Left
        Me.chkDisable.Location = New System.Drawing.Point(0, 0)
        Me.chkDisable.Name = "chkDisable"
        Me.chkDisable.Size = New System.Drawing.Size(240, 28)
        Me.chkDisable.TabIndex = 1
        Me.chkDisable.Text = "Enable this feature for this browser"
        '
        'LabMsg
        '
        Me.LabMsg.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabMsg.Location = New System.Drawing.Point(0, 28)
        Me.LabMsg.Name = "LabMsg"
        Me.LabMsg.Size = New System.Drawing.Size(268, 32)
        Me.LabMsg.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.LabMsg, "To close this popup just select any other area of Easy SpaceGuard's screen.")
        '
        'ctlCleanUpSpecific
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.PanelText)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PaneCaption1)
        Me.Name = "ctlCleanUpSpecific"
        Me.Size = New System.Drawing.Size(268, 132)
        Me.Panel1.ResumeLayout(False)
        Me.PanelText.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
