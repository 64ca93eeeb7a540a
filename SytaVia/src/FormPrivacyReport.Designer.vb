Partial Class FormPrivacyReport
    Inherits System.Windows.Forms.form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabCookies As System.Windows.Forms.TabPage
    Friend WithEvents ButOK As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabRecentDocs As System.Windows.Forms.TabPage
    Friend WithEvents TabRunHistory As System.Windows.Forms.TabPage
    Friend WithEvents lblTotalCookies As System.Windows.Forms.Label
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelcookiesList As System.Windows.Forms.Panel
    Friend WithEvents chkCookiesList As System.Windows.Forms.CheckedListBox
    Friend WithEvents PanelRecentDocs As System.Windows.Forms.Panel
    Friend WithEvents lstRecent As System.Windows.Forms.CheckedListBox
    Friend WithEvents LabelLow As System.Windows.Forms.Label
    Friend WithEvents LabelMedium As System.Windows.Forms.Label
    Friend WithEvents LabelHigh As System.Windows.Forms.Label
    Friend WithEvents ImageButton1 As VbPowerPack.ImageButton
    Friend WithEvents LstRunHistory As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChkCookiesAll As System.Windows.Forms.CheckBox
    Friend WithEvents ChkRecentAll As System.Windows.Forms.CheckBox
    Friend WithEvents ButBuyNow As System.Windows.Forms.Button
    Friend WithEvents lblMsgRecDoc As System.Windows.Forms.Label
    Friend WithEvents LblMsgHistory As System.Windows.Forms.Label
    Friend WithEvents ChkHistoryAll As System.Windows.Forms.CheckBox
    Friend WithEvents PanelRHistory As System.Windows.Forms.Panel
    Friend WithEvents PanelRHInfo As System.Windows.Forms.Panel
    Friend WithEvents rTxtRunHistoryInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents ButDeleteMRU As System.Windows.Forms.Button
    Friend WithEvents SplitterRecDocList As System.Windows.Forms.Splitter
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rTxtRecDocDescription As System.Windows.Forms.RichTextBox
    Friend WithEvents ButDeleteRecent As System.Windows.Forms.Button
    Friend WithEvents PanelCookiesDescription As System.Windows.Forms.Panel
    Friend WithEvents rTxtCookies As System.Windows.Forms.RichTextBox
    Friend WithEvents ButDeleteCookies As System.Windows.Forms.Button
    Friend WithEvents SplitterHIstory As System.Windows.Forms.Splitter
    Friend WithEvents SplitterCookies As System.Windows.Forms.Splitter

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPrivacyReport))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabCookies = New System.Windows.Forms.TabPage
        Me.PanelCookiesDescription = New System.Windows.Forms.Panel
        Me.rTxtCookies = New System.Windows.Forms.RichTextBox
        Me.ButDeleteCookies = New System.Windows.Forms.Button
        Me.SplitterCookies = New System.Windows.Forms.Splitter
        Me.PanelcookiesList = New System.Windows.Forms.Panel
        Me.chkCookiesList = New System.Windows.Forms.CheckedListBox
        Me.lblTotalCookies = New System.Windows.Forms.Label
        Me.ChkCookiesAll = New System.Windows.Forms.CheckBox
        Me.TabRecentDocs = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rTxtRecDocDescription = New System.Windows.Forms.RichTextBox
        Me.ButDeleteRecent = New System.Windows.Forms.Button
        Me.SplitterRecDocList = New System.Windows.Forms.Splitter
        Me.PanelRecentDocs = New System.Windows.Forms.Panel
        Me.lblMsgRecDoc = New System.Windows.Forms.Label
        Me.lstRecent = New System.Windows.Forms.CheckedListBox
        Me.ChkRecentAll = New System.Windows.Forms.CheckBox
        Me.TabRunHistory = New System.Windows.Forms.TabPage
        Me.PanelRHInfo = New System.Windows.Forms.Panel
        Me.rTxtRunHistoryInfo = New System.Windows.Forms.RichTextBox
        Me.ButDeleteMRU = New System.Windows.Forms.Button
        Me.SplitterHIstory = New System.Windows.Forms.Splitter
        Me.PanelRHistory = New System.Windows.Forms.Panel
        Me.ChkHistoryAll = New System.Windows.Forms.CheckBox
        Me.LstRunHistory = New System.Windows.Forms.CheckedListBox
        Me.LblMsgHistory = New System.Windows.Forms.Label
        Me.ButOK = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.LabelLow = New System.Windows.Forms.Label
        Me.LabelMedium = New System.Windows.Forms.Label
        Me.LabelHigh = New System.Windows.Forms.Label
        Me.PanelMain = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ButBuyNow = New System.Windows.Forms.Button
        Me.ImageButton1 = New VbPowerPack.ImageButton
        Me.TabControl1.SuspendLayout()
        Me.TabCookies.SuspendLayout()
        Me.PanelCookiesDescription.SuspendLayout()
        Me.PanelcookiesList.SuspendLayout()
        Me.TabRecentDocs.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelRecentDocs.SuspendLayout()
        Me.TabRunHistory.SuspendLayout()
        Me.PanelRHInfo.SuspendLayout()
        Me.PanelRHistory.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabCookies)
        Me.TabControl1.Controls.Add(Me.TabRecentDocs)
        Me.TabControl1.Controls.Add(Me.TabRunHistory)
        Me.TabControl1.Location = New System.Drawing.Point(10, 10)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(690, 340)
        Me.TabControl1.TabIndex = 0
        '
        'TabCookies
        '
        Me.TabCookies.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabCookies.Controls.Add(Me.PanelCookiesDescription)
        Me.TabCookies.Controls.Add(Me.SplitterCookies)
        Me.TabCookies.Controls.Add(Me.PanelcookiesList)
        Me.TabCookies.Location = New System.Drawing.Point(4, 22)
        Me.TabCookies.Name = "TabCookies"
        Me.TabCookies.Size = New System.Drawing.Size(682, 314)
        Me.TabCookies.TabIndex = 0
        Me.TabCookies.Text = "Cookies"
        '
        'PanelCookiesDescription
        '
        Me.PanelCookiesDescription.BackColor = System.Drawing.Color.Silver
        Me.PanelCookiesDescription.Controls.Add(Me.rTxtCookies)
        Me.PanelCookiesDescription.Controls.Add(Me.ButDeleteCookies)
        Me.PanelCookiesDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelCookiesDescription.Location = New System.Drawing.Point(462, 0)
        Me.PanelCookiesDescription.Name = "PanelCookiesDescription"
        Me.PanelCookiesDescription.Padding = New System.Windows.Forms.Padding(2, 0, 0, 2)
        Me.PanelCookiesDescription.Size = New System.Drawing.Size(220, 314)
        Me.PanelCookiesDescription.TabIndex = 7
        '
        'rTxtCookies
        '
        Me.rTxtCookies.Dock = System.Windows.Forms.DockStyle.Top
        Me.rTxtCookies.Location = New System.Drawing.Point(2, 0)
        Me.rTxtCookies.Name = "rTxtCookies"
        Me.rTxtCookies.ReadOnly = True
        Me.rTxtCookies.Size = New System.Drawing.Size(218, 250)
        Me.rTxtCookies.TabIndex = 3
        Me.rTxtCookies.Text = resources.GetString("rTxtCookies.Text")
        '
        'ButDeleteCookies
        '
        Me.ButDeleteCookies.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButDeleteCookies.Location = New System.Drawing.Point(2, 282)
        Me.ButDeleteCookies.Name = "ButDeleteCookies"
        Me.ButDeleteCookies.Size = New System.Drawing.Size(218, 30)
        Me.ButDeleteCookies.TabIndex = 2
        Me.ButDeleteCookies.Text = "Delete Selection"
        '
        'SplitterCookies
        '
        Me.SplitterCookies.Location = New System.Drawing.Point(455, 0)
        Me.SplitterCookies.Name = "SplitterCookies"
        Me.SplitterCookies.Size = New System.Drawing.Size(7, 314)
        Me.SplitterCookies.TabIndex = 6
        Me.SplitterCookies.TabStop = False
        '
        'PanelcookiesList
        '
        Me.PanelcookiesList.BackColor = System.Drawing.Color.Silver
        Me.PanelcookiesList.Controls.Add(Me.chkCookiesList)
        Me.PanelcookiesList.Controls.Add(Me.lblTotalCookies)
        Me.PanelcookiesList.Controls.Add(Me.ChkCookiesAll)
        Me.PanelcookiesList.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelcookiesList.Location = New System.Drawing.Point(0, 0)
        Me.PanelcookiesList.Name = "PanelcookiesList"
        Me.PanelcookiesList.Size = New System.Drawing.Size(455, 314)
        Me.PanelcookiesList.TabIndex = 5
        '
        'chkCookiesList
        '
        Me.chkCookiesList.CheckOnClick = True
        Me.chkCookiesList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkCookiesList.Location = New System.Drawing.Point(0, 20)
        Me.chkCookiesList.Name = "chkCookiesList"
        Me.chkCookiesList.Size = New System.Drawing.Size(455, 274)
        Me.chkCookiesList.TabIndex = 4
        '
        'lblTotalCookies
        '
        Me.lblTotalCookies.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblTotalCookies.Location = New System.Drawing.Point(0, 299)
        Me.lblTotalCookies.Name = "lblTotalCookies"
        Me.lblTotalCookies.Size = New System.Drawing.Size(455, 15)
        Me.lblTotalCookies.TabIndex = 3
        Me.lblTotalCookies.Text = "Total Number of Cookies Stored on Your Computer: "
        '
        'ChkCookiesAll
        '
        Me.ChkCookiesAll.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChkCookiesAll.Location = New System.Drawing.Point(0, 0)
        Me.ChkCookiesAll.Name = "ChkCookiesAll"
        Me.ChkCookiesAll.Size = New System.Drawing.Size(455, 20)
        Me.ChkCookiesAll.TabIndex = 4
        Me.ChkCookiesAll.Text = "Select All"
        '
        'TabRecentDocs
        '
        Me.TabRecentDocs.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.TabRecentDocs.Controls.Add(Me.Panel2)
        Me.TabRecentDocs.Controls.Add(Me.SplitterRecDocList)
        Me.TabRecentDocs.Controls.Add(Me.PanelRecentDocs)
        Me.TabRecentDocs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabRecentDocs.Location = New System.Drawing.Point(4, 22)
        Me.TabRecentDocs.Name = "TabRecentDocs"
        Me.TabRecentDocs.Size = New System.Drawing.Size(682, 314)
        Me.TabRecentDocs.TabIndex = 1
        Me.TabRecentDocs.Text = "Recent Documents"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.Controls.Add(Me.rTxtRecDocDescription)
        Me.Panel2.Controls.Add(Me.ButDeleteRecent)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(487, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(0, 2, 2, 2)
        Me.Panel2.Size = New System.Drawing.Size(195, 314)
        Me.Panel2.TabIndex = 5
        '
        'rTxtRecDocDescription
        '
        Me.rTxtRecDocDescription.Dock = System.Windows.Forms.DockStyle.Top
        Me.rTxtRecDocDescription.Location = New System.Drawing.Point(0, 2)
        Me.rTxtRecDocDescription.Name = "rTxtRecDocDescription"
        Me.rTxtRecDocDescription.Size = New System.Drawing.Size(193, 246)
        Me.rTxtRecDocDescription.TabIndex = 3
        Me.rTxtRecDocDescription.Text = """Recent Documents"" is the list of documents you've created, edited on your comput" & _
            "er. It shows the link of where the document is actually stored."
        '
        'ButDeleteRecent
        '
        Me.ButDeleteRecent.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButDeleteRecent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ButDeleteRecent.Location = New System.Drawing.Point(0, 280)
        Me.ButDeleteRecent.Name = "ButDeleteRecent"
        Me.ButDeleteRecent.Size = New System.Drawing.Size(193, 32)
        Me.ButDeleteRecent.TabIndex = 2
        Me.ButDeleteRecent.Text = "Delete Selection"
        '
        'SplitterRecDocList
        '
        Me.SplitterRecDocList.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SplitterRecDocList.Location = New System.Drawing.Point(480, 0)
        Me.SplitterRecDocList.Name = "SplitterRecDocList"
        Me.SplitterRecDocList.Size = New System.Drawing.Size(7, 314)
        Me.SplitterRecDocList.TabIndex = 4
        Me.SplitterRecDocList.TabStop = False
        '
        'PanelRecentDocs
        '
        Me.PanelRecentDocs.BackColor = System.Drawing.Color.Silver
        Me.PanelRecentDocs.Controls.Add(Me.lblMsgRecDoc)
        Me.PanelRecentDocs.Controls.Add(Me.lstRecent)
        Me.PanelRecentDocs.Controls.Add(Me.ChkRecentAll)
        Me.PanelRecentDocs.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelRecentDocs.Location = New System.Drawing.Point(0, 0)
        Me.PanelRecentDocs.Name = "PanelRecentDocs"
        Me.PanelRecentDocs.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.PanelRecentDocs.Size = New System.Drawing.Size(480, 314)
        Me.PanelRecentDocs.TabIndex = 3
        '
        'lblMsgRecDoc
        '
        Me.lblMsgRecDoc.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMsgRecDoc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblMsgRecDoc.Location = New System.Drawing.Point(0, 292)
        Me.lblMsgRecDoc.Name = "lblMsgRecDoc"
        Me.lblMsgRecDoc.Size = New System.Drawing.Size(480, 20)
        Me.lblMsgRecDoc.TabIndex = 5
        Me.lblMsgRecDoc.Text = "Total Number of Recent Document Links"
        '
        'lstRecent
        '
        Me.lstRecent.CheckOnClick = True
        Me.lstRecent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstRecent.Location = New System.Drawing.Point(0, 20)
        Me.lstRecent.Name = "lstRecent"
        Me.lstRecent.Size = New System.Drawing.Size(480, 289)
        Me.lstRecent.TabIndex = 0
        '
        'ChkRecentAll
        '
        Me.ChkRecentAll.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChkRecentAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ChkRecentAll.Location = New System.Drawing.Point(0, 2)
        Me.ChkRecentAll.Name = "ChkRecentAll"
        Me.ChkRecentAll.Size = New System.Drawing.Size(480, 18)
        Me.ChkRecentAll.TabIndex = 4
        Me.ChkRecentAll.Text = "Select All"
        '
        'TabRunHistory
        '
        Me.TabRunHistory.BackColor = System.Drawing.Color.Silver
        Me.TabRunHistory.Controls.Add(Me.PanelRHInfo)
        Me.TabRunHistory.Controls.Add(Me.SplitterHIstory)
        Me.TabRunHistory.Controls.Add(Me.PanelRHistory)
        Me.TabRunHistory.Location = New System.Drawing.Point(4, 22)
        Me.TabRunHistory.Name = "TabRunHistory"
        Me.TabRunHistory.Size = New System.Drawing.Size(682, 314)
        Me.TabRunHistory.TabIndex = 2
        Me.TabRunHistory.Text = "Run History"
        '
        'PanelRHInfo
        '
        Me.PanelRHInfo.Controls.Add(Me.rTxtRunHistoryInfo)
        Me.PanelRHInfo.Controls.Add(Me.ButDeleteMRU)
        Me.PanelRHInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRHInfo.Location = New System.Drawing.Point(463, 0)
        Me.PanelRHInfo.Name = "PanelRHInfo"
        Me.PanelRHInfo.Size = New System.Drawing.Size(219, 314)
        Me.PanelRHInfo.TabIndex = 10
        '
        'rTxtRunHistoryInfo
        '
        Me.rTxtRunHistoryInfo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.rTxtRunHistoryInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rTxtRunHistoryInfo.Location = New System.Drawing.Point(0, 0)
        Me.rTxtRunHistoryInfo.Name = "rTxtRunHistoryInfo"
        Me.rTxtRunHistoryInfo.ReadOnly = True
        Me.rTxtRunHistoryInfo.Size = New System.Drawing.Size(219, 282)
        Me.rTxtRunHistoryInfo.TabIndex = 0
        Me.rTxtRunHistoryInfo.Text = resources.GetString("rTxtRunHistoryInfo.Text")
        '
        'ButDeleteMRU
        '
        Me.ButDeleteMRU.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButDeleteMRU.Location = New System.Drawing.Point(0, 282)
        Me.ButDeleteMRU.Name = "ButDeleteMRU"
        Me.ButDeleteMRU.Size = New System.Drawing.Size(219, 32)
        Me.ButDeleteMRU.TabIndex = 3
        Me.ButDeleteMRU.Text = "&Delete Selected"
        '
        'SplitterHIstory
        '
        Me.SplitterHIstory.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SplitterHIstory.Location = New System.Drawing.Point(456, 0)
        Me.SplitterHIstory.Name = "SplitterHIstory"
        Me.SplitterHIstory.Size = New System.Drawing.Size(7, 314)
        Me.SplitterHIstory.TabIndex = 9
        Me.SplitterHIstory.TabStop = False
        '
        'PanelRHistory
        '
        Me.PanelRHistory.Controls.Add(Me.ChkHistoryAll)
        Me.PanelRHistory.Controls.Add(Me.LstRunHistory)
        Me.PanelRHistory.Controls.Add(Me.LblMsgHistory)
        Me.PanelRHistory.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelRHistory.Location = New System.Drawing.Point(0, 0)
        Me.PanelRHistory.Name = "PanelRHistory"
        Me.PanelRHistory.Size = New System.Drawing.Size(456, 314)
        Me.PanelRHistory.TabIndex = 7
        '
        'ChkHistoryAll
        '
        Me.ChkHistoryAll.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChkHistoryAll.Location = New System.Drawing.Point(0, 0)
        Me.ChkHistoryAll.Name = "ChkHistoryAll"
        Me.ChkHistoryAll.Size = New System.Drawing.Size(456, 16)
        Me.ChkHistoryAll.TabIndex = 6
        Me.ChkHistoryAll.Text = "Check All"
        '
        'LstRunHistory
        '
        Me.LstRunHistory.CheckOnClick = True
        Me.LstRunHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstRunHistory.Location = New System.Drawing.Point(0, 0)
        Me.LstRunHistory.Name = "LstRunHistory"
        Me.LstRunHistory.Size = New System.Drawing.Size(456, 289)
        Me.LstRunHistory.TabIndex = 4
        '
        'LblMsgHistory
        '
        Me.LblMsgHistory.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LblMsgHistory.Location = New System.Drawing.Point(0, 290)
        Me.LblMsgHistory.Name = "LblMsgHistory"
        Me.LblMsgHistory.Size = New System.Drawing.Size(456, 24)
        Me.LblMsgHistory.TabIndex = 5
        Me.LblMsgHistory.Text = "LblMsgHistory"
        '
        'ButOK
        '
        Me.ButOK.Image = CType(resources.GetObject("ButOK.Image"), System.Drawing.Image)
        Me.ButOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButOK.Location = New System.Drawing.Point(490, 60)
        Me.ButOK.Name = "ButOK"
        Me.ButOK.Size = New System.Drawing.Size(70, 25)
        Me.ButOK.TabIndex = 1
        Me.ButOK.Text = "OK"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(10, 60)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(440, 25)
        Me.ProgressBar1.TabIndex = 2
        Me.ProgressBar1.Value = 56
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(0, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(295, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Tracking and Identity Theft Risk Assessment"
        '
        'LabelLow
        '
        Me.LabelLow.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabelLow.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelLow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelLow.Location = New System.Drawing.Point(10, 40)
        Me.LabelLow.Name = "LabelLow"
        Me.LabelLow.Size = New System.Drawing.Size(35, 20)
        Me.LabelLow.TabIndex = 4
        Me.LabelLow.Text = "Low"
        '
        'LabelMedium
        '
        Me.LabelMedium.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelMedium.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMedium.Location = New System.Drawing.Point(220, 40)
        Me.LabelMedium.Name = "LabelMedium"
        Me.LabelMedium.Size = New System.Drawing.Size(50, 20)
        Me.LabelMedium.TabIndex = 5
        Me.LabelMedium.Text = "Average"
        '
        'LabelHigh
        '
        Me.LabelHigh.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelHigh.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelHigh.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelHigh.Location = New System.Drawing.Point(420, 40)
        Me.LabelHigh.Name = "LabelHigh"
        Me.LabelHigh.Size = New System.Drawing.Size(30, 20)
        Me.LabelHigh.TabIndex = 6
        Me.LabelHigh.Text = "High"
        '
        'PanelMain
        '
        Me.PanelMain.Controls.Add(Me.TabControl1)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(0, 0)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(705, 449)
        Me.PanelMain.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.ButBuyNow)
        Me.Panel1.Controls.Add(Me.ImageButton1)
        Me.Panel1.Controls.Add(Me.ButOK)
        Me.Panel1.Controls.Add(Me.LabelHigh)
        Me.Panel1.Controls.Add(Me.LabelMedium)
        Me.Panel1.Controls.Add(Me.LabelLow)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 349)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(705, 100)
        Me.Panel1.TabIndex = 8
        '
        'ButBuyNow
        '
        Me.ButBuyNow.Location = New System.Drawing.Point(490, 30)
        Me.ButBuyNow.Name = "ButBuyNow"
        Me.ButBuyNow.Size = New System.Drawing.Size(70, 25)
        Me.ButBuyNow.TabIndex = 8
        Me.ButBuyNow.Text = "Buy Now!"
        '
        'ImageButton1
        '
        Me.ImageButton1.BackColor = System.Drawing.Color.Transparent
        Me.ImageButton1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ImageButton1.Location = New System.Drawing.Point(600, 0)
        Me.ImageButton1.Name = "ImageButton1"
        Me.ImageButton1.NormalImage = CType(resources.GetObject("ImageButton1.NormalImage"), System.Drawing.Image)
        Me.ImageButton1.Size = New System.Drawing.Size(87, 102)
        Me.ImageButton1.SizeMode = VbPowerPack.ImageButtonSizeMode.Stretch
        Me.ImageButton1.TabIndex = 7
        Me.ImageButton1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'FormPrivacyReport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(705, 449)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPrivacyReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Privacy Report"
        Me.TabControl1.ResumeLayout(False)
        Me.TabCookies.ResumeLayout(False)
        Me.PanelCookiesDescription.ResumeLayout(False)
        Me.PanelcookiesList.ResumeLayout(False)
        Me.TabRecentDocs.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.PanelRecentDocs.ResumeLayout(False)
        Me.TabRunHistory.ResumeLayout(False)
        Me.PanelRHInfo.ResumeLayout(False)
        Me.PanelRHistory.ResumeLayout(False)
        Me.PanelMain.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
