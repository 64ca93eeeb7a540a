<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents EzSplitPanelV1 As ezSplitPanelV
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents ButPrivacyReport As System.Windows.Forms.Button
    Friend WithEvents ButCookieManager As System.Windows.Forms.Button
    Friend WithEvents ButStartupManager As System.Windows.Forms.Button
    Friend WithEvents ButRegister As System.Windows.Forms.Button
    Friend WithEvents ButIE As System.Windows.Forms.Button
    Friend WithEvents ButFirefox As System.Windows.Forms.Button
    Friend WithEvents ButChrome As System.Windows.Forms.Button
    Friend WithEvents ButOpera As System.Windows.Forms.Button
    Friend WithEvents ButSafari As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.EzSplitPanelV1 = New ezSplitPanelV
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.ButPrivacyReport = New System.Windows.Forms.Button
        Me.ButCookieManager = New System.Windows.Forms.Button
        Me.ButStartupManager = New System.Windows.Forms.Button
        Me.ButRegister = New System.Windows.Forms.Button
        Me.ButIE = New System.Windows.Forms.Button
        Me.ButFirefox = New System.Windows.Forms.Button
        Me.ButChrome = New System.Windows.Forms.Button
        Me.ButOpera = New System.Windows.Forms.Button
        Me.ButSafari = New System.Windows.Forms.Button
        Me.EzSplitPanelV1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButPrivacyReport
        '
        Me.ButPrivacyReport.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButPrivacyReport.Name = "ButPrivacyReport"
        Me.ButPrivacyReport.Size = New System.Drawing.Size(160, 32)
        Me.ButPrivacyReport.TabIndex = 0
        Me.ButPrivacyReport.Text = "Privacy Report"
        '
        'ButCookieManager
        '
        Me.ButCookieManager.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButCookieManager.Name = "ButCookieManager"
        Me.ButCookieManager.Size = New System.Drawing.Size(160, 32)
        Me.ButCookieManager.TabIndex = 1
        Me.ButCookieManager.Text = "Cookie Manager"
        '
        'ButStartupManager
        '
        Me.ButStartupManager.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButStartupManager.Name = "ButStartupManager"
        Me.ButStartupManager.Size = New System.Drawing.Size(160, 32)
        Me.ButStartupManager.TabIndex = 2
        Me.ButStartupManager.Text = "Startup Manager"
        '
        'ButRegister
        '
        Me.ButRegister.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButRegister.Name = "ButRegister"
        Me.ButRegister.Size = New System.Drawing.Size(160, 32)
        Me.ButRegister.TabIndex = 3
        Me.ButRegister.Text = "Register"
        '
        'ButIE
        '
        Me.ButIE.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButIE.Name = "ButIE"
        Me.ButIE.Size = New System.Drawing.Size(160, 32)
        Me.ButIE.TabIndex = 4
        Me.ButIE.Text = "Internet Explorer"
        Me.ButIE.Tag = "Internet Explorer"
        '
        'ButFirefox
        '
        Me.ButFirefox.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButFirefox.Name = "ButFirefox"
        Me.ButFirefox.Size = New System.Drawing.Size(160, 32)
        Me.ButFirefox.TabIndex = 5
        Me.ButFirefox.Text = "Firefox"
        Me.ButFirefox.Tag = "Firefox"
        '
        'ButChrome
        '
        Me.ButChrome.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButChrome.Name = "ButChrome"
        Me.ButChrome.Size = New System.Drawing.Size(160, 32)
        Me.ButChrome.TabIndex = 6
        Me.ButChrome.Text = "Chrome"
        Me.ButChrome.Tag = "Chrome"
        '
        'ButOpera
        '
        Me.ButOpera.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButOpera.Name = "ButOpera"
        Me.ButOpera.Size = New System.Drawing.Size(160, 32)
        Me.ButOpera.TabIndex = 7
        Me.ButOpera.Text = "Opera"
        Me.ButOpera.Tag = "Opera"
        '
        'ButSafari
        '
        Me.ButSafari.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButSafari.Name = "ButSafari"
        Me.ButSafari.Size = New System.Drawing.Size(160, 32)
        Me.ButSafari.TabIndex = 8
        Me.ButSafari.Text = "Safari"
        Me.ButSafari.Tag = "Safari"
        '
        'EzSplitPanelV1
        '
        Me.EzSplitPanelV1.leftPanel.Controls.Add(Me.ButSafari)
        Me.EzSplitPanelV1.leftPanel.Controls.Add(Me.ButOpera)
        Me.EzSplitPanelV1.leftPanel.Controls.Add(Me.ButChrome)
        Me.EzSplitPanelV1.leftPanel.Controls.Add(Me.ButFirefox)
        Me.EzSplitPanelV1.leftPanel.Controls.Add(Me.ButIE)
        Me.EzSplitPanelV1.leftPanel.Controls.Add(Me.ButRegister)
        Me.EzSplitPanelV1.leftPanel.Controls.Add(Me.ButStartupManager)
        Me.EzSplitPanelV1.leftPanel.Controls.Add(Me.ButCookieManager)
        Me.EzSplitPanelV1.leftPanel.Controls.Add(Me.ButPrivacyReport)
        Me.EzSplitPanelV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EzSplitPanelV1.Location = New System.Drawing.Point(0, 0)
        Me.EzSplitPanelV1.Name = "EzSplitPanelV1"
        Me.EzSplitPanelV1.Size = New System.Drawing.Size(760, 498)
        Me.EzSplitPanelV1.TabIndex = 0
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 498)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(760, 22)
        Me.StatusBar1.TabIndex = 1
        Me.StatusBar1.Text = "Ready"
        '
        'FormMain
        '
        Me.ClientSize = New System.Drawing.Size(760, 520)
        Me.Controls.Add(Me.EzSplitPanelV1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Easy SpaceGuard"
        Me.EzSplitPanelV1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
