<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formSplash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ShBlendPanel1 As VbPowerPack.ShadowBlendPanel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formSplash))
        Me.ShBlendPanel1 = New VbPowerPack.ShadowBlendPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rTxtRegisterMsg = New System.Windows.Forms.RichTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ButActivate = New System.Windows.Forms.Button
        Me.ImgClose = New VbPowerPack.ImageButton
        Me.ButOnlineStore = New System.Windows.Forms.Button
        Me.ButEStore = New System.Windows.Forms.Button
        Me.grpActivate = New System.Windows.Forms.GroupBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ButCancel = New System.Windows.Forms.Button
        Me.LblInstruction = New System.Windows.Forms.Label
        Me.ButOK = New System.Windows.Forms.Button
        Me.txtSerialNumber = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtLastName = New System.Windows.Forms.TextBox
        Me.TxtFirstName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ShBlendPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpActivate.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShBlendPanel1
        '
        Me.ShBlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.InactiveCaption, System.Drawing.SystemColors.Window)
        Me.ShBlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShBlendPanel1.Controls.Add(Me.GroupBox1)
        Me.ShBlendPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShBlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ShBlendPanel1.Name = "ShBlendPanel1"
        Me.ShBlendPanel1.Padding = New System.Windows.Forms.Padding(5)
        Me.ShBlendPanel1.Size = New System.Drawing.Size(541, 302)
        Me.ShBlendPanel1.TabIndex = 0
        Me.ShBlendPanel1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.rTxtRegisterMsg)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ButActivate)
        Me.GroupBox1.Controls.Add(Me.ImgClose)
        Me.GroupBox1.Controls.Add(Me.ButOnlineStore)
        Me.GroupBox1.Controls.Add(Me.ButEStore)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(529, 290)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox1, "Please purchase Easy SpaceGuard and have peace of mind.")
        '
        'rTxtRegisterMsg
        '
        Me.rTxtRegisterMsg.Location = New System.Drawing.Point(35, 40)
        Me.rTxtRegisterMsg.Name = "rTxtRegisterMsg"
        Me.rTxtRegisterMsg.Size = New System.Drawing.Size(460, 155)
        Me.rTxtRegisterMsg.TabIndex = 6
        Me.rTxtRegisterMsg.Text = "You are using the Shareware version of Easy Spaceguard.  To take full advantage o" & _
            "t its powerfull features. You need to purchase a license key. Click on the Purcha" & _
            "se Now! button to do so."
        '
        'Label4
        '
        Me.Label4.Image = CType(resources.GetObject("Label4.Image"), System.Drawing.Image)
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(45, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(185, 14)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Click the X button to continue!"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButActivate
        '
        Me.ButActivate.Image = CType(resources.GetObject("ButActivate.Image"), System.Drawing.Image)
        Me.ButActivate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButActivate.Location = New System.Drawing.Point(255, 200)
        Me.ButActivate.Name = "ButActivate"
        Me.ButActivate.Size = New System.Drawing.Size(75, 45)
        Me.ButActivate.TabIndex = 4
        Me.ButActivate.Text = "Activate"
        Me.ButActivate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.ButActivate, "If you already have your Serial Number from a previous purchase, activate it.")
        '
        'ImgClose
        '
        Me.ImgClose.BackColor = System.Drawing.Color.Transparent
        Me.ImgClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ImgClose.HoverImage = CType(resources.GetObject("ImgClose.HoverImage"), System.Drawing.Image)
        Me.ImgClose.Location = New System.Drawing.Point(5, 10)
        Me.ImgClose.Name = "ImgClose"
        Me.ImgClose.NormalImage = CType(resources.GetObject("ImgClose.NormalImage"), System.Drawing.Image)
        Me.ImgClose.Size = New System.Drawing.Size(33, 27)
        Me.ImgClose.SizeMode = VbPowerPack.ImageButtonSizeMode.StretchImage
        Me.ImgClose.TabIndex = 3
        Me.ImgClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.ImgClose, "Click to close this window.")
        '
        'ButOnlineStore
        '
        Me.ButOnlineStore.Image = CType(resources.GetObject("ButOnlineStore.Image"), System.Drawing.Image)
        Me.ButOnlineStore.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButOnlineStore.Location = New System.Drawing.Point(175, 200)
        Me.ButOnlineStore.Name = "ButOnlineStore"
        Me.ButOnlineStore.Size = New System.Drawing.Size(80, 45)
        Me.ButOnlineStore.TabIndex = 2
        Me.ButOnlineStore.Text = "Online Store"
        Me.ButOnlineStore.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.ButOnlineStore, "Visit Fenlenix's Online Store for More products or Buy online")
        '
        'ButEStore
        '
        Me.ButEStore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButEStore.Image = CType(resources.GetObject("ButEStore.Image"), System.Drawing.Image)
        Me.ButEStore.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButEStore.Location = New System.Drawing.Point(175, 245)
        Me.ButEStore.Name = "ButEStore"
        Me.ButEStore.Size = New System.Drawing.Size(155, 35)
        Me.ButEStore.TabIndex = 1
        Me.ButEStore.Text = "Buy now!"
        Me.ToolTip1.SetToolTip(Me.ButEStore, "Click to purchase using our Secure Integrated EStore, Internet Connection is requ" & _
                "ired.")
        '
        'grpActivate
        '
        Me.grpActivate.BackColor = System.Drawing.Color.Transparent
        Me.grpActivate.Controls.Add(Me.txtEmail)
        Me.grpActivate.Controls.Add(Me.Label5)
        Me.grpActivate.Controls.Add(Me.ButCancel)
        Me.grpActivate.Controls.Add(Me.LblInstruction)
        Me.grpActivate.Controls.Add(Me.ButOK)
        Me.grpActivate.Controls.Add(Me.txtSerialNumber)
        Me.grpActivate.Controls.Add(Me.Label3)
        Me.grpActivate.Controls.Add(Me.TxtLastName)
        Me.grpActivate.Controls.Add(Me.TxtFirstName)
        Me.grpActivate.Controls.Add(Me.Label2)
        Me.grpActivate.Controls.Add(Me.Label1)
        Me.grpActivate.Location = New System.Drawing.Point(0, 305)
        Me.grpActivate.Name = "grpActivate"
        Me.grpActivate.Size = New System.Drawing.Size(460, 290)
        Me.grpActivate.TabIndex = 3
        Me.grpActivate.TabStop = False
        Me.grpActivate.Text = "Activate if you have a Serial Number"
        Me.grpActivate.Visible = False
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(95, 210)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(265, 20)
        Me.txtEmail.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.txtEmail, "A valid Email address is optional, If you enter an email you agee to be contacted" & _
                " via email.")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(95, 195)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(180, 15)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Email Address:"
        '
        'ButCancel
        '
        Me.ButCancel.Location = New System.Drawing.Point(240, 240)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Size = New System.Drawing.Size(80, 30)
        Me.ButCancel.TabIndex = 11
        Me.ButCancel.Text = "&Cancel"
        '
        'LblInstruction
        '
        Me.LblInstruction.Location = New System.Drawing.Point(25, 25)
        Me.LblInstruction.Name = "LblInstruction"
        Me.LblInstruction.Size = New System.Drawing.Size(390, 60)
        Me.LblInstruction.TabIndex = 10
        Me.LblInstruction.Text = resources.GetString("LblInstruction.Text")
        '
        'ButOK
        '
        Me.ButOK.Location = New System.Drawing.Point(155, 240)
        Me.ButOK.Name = "ButOK"
        Me.ButOK.Size = New System.Drawing.Size(80, 30)
        Me.ButOK.TabIndex = 9
        Me.ButOK.Text = "O&K"
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Location = New System.Drawing.Point(95, 165)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(265, 20)
        Me.txtSerialNumber.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtSerialNumber, "Enter Serial Number exactly as shown in your email including dashes.")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(95, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Serial Number"
        '
        'TxtLastName
        '
        Me.TxtLastName.Location = New System.Drawing.Point(250, 110)
        Me.TxtLastName.Name = "TxtLastName"
        Me.TxtLastName.Size = New System.Drawing.Size(110, 20)
        Me.TxtLastName.TabIndex = 6
        '
        'TxtFirstName
        '
        Me.TxtFirstName.Location = New System.Drawing.Point(95, 110)
        Me.TxtFirstName.Name = "TxtFirstName"
        Me.TxtFirstName.Size = New System.Drawing.Size(115, 20)
        Me.TxtFirstName.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(250, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Last Name"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(95, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 15)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "First Name"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 550
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'formSplash
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(541, 302)
        Me.ControlBox = False
        Me.Controls.Add(Me.ShBlendPanel1)
        Me.Controls.Add(Me.grpActivate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formSplash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Thank you for using Easy SpaceGuard"
        Me.ToolTip1.SetToolTip(Me, "Please purchase this software or Activate your Serial Number!")
        Me.ShBlendPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.grpActivate.ResumeLayout(False)
        Me.grpActivate.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpActivate As System.Windows.Forms.GroupBox
    Friend WithEvents ButActivate As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents ButOK As System.Windows.Forms.Button
    Friend WithEvents ButEStore As System.Windows.Forms.Button
    Friend WithEvents ButOnlineStore As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TxtLastName As System.Windows.Forms.TextBox
    Friend WithEvents TxtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rTxtRegisterMsg As System.Windows.Forms.RichTextBox
    Friend WithEvents LblInstruction As System.Windows.Forms.Label
    Friend WithEvents ImgClose As VbPowerPack.ImageButton
    Friend WithEvents ButCancel As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
End Class
