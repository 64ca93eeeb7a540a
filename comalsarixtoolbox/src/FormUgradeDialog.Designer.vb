Partial Class FormUgradeDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents sidePict As System.Windows.Forms.PictureBox
    Friend WithEvents ButYes As System.Windows.Forms.Button
    Friend WithEvents ButNo As System.Windows.Forms.Button
    Friend WithEvents richTxtMessage As System.Windows.Forms.RichTextBox
    Friend WithEvents LblQuestion As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormUgradeDialog))
        Me.richTxtMessage = New System.Windows.Forms.RichTextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ButNo = New System.Windows.Forms.Button
        Me.ButYes = New System.Windows.Forms.Button
        Me.sidePict = New System.Windows.Forms.PictureBox
        Me.LblQuestion = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'richTxtMessage
        '
        Me.richTxtMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.richTxtMessage.Location = New System.Drawing.Point(176, 8)
        Me.richTxtMessage.Name = "richTxtMessage"
        Me.richTxtMessage.ReadOnly = True
        Me.richTxtMessage.Size = New System.Drawing.Size(496, 304)
        Me.richTxtMessage.TabIndex = 0
        Me.richTxtMessage.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ButNo)
        Me.Panel1.Controls.Add(Me.ButYes)
        Me.Panel1.Location = New System.Drawing.Point(96, 352)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(472, 48)
        Me.Panel1.TabIndex = 2
        '
        'ButNo
        '
        Me.ButNo.Location = New System.Drawing.Point(248, 8)
        Me.ButNo.Name = "ButNo"
        Me.ButNo.Size = New System.Drawing.Size(88, 32)
        Me.ButNo.TabIndex = 1
        Me.ButNo.Text = "NO"
        '
        'ButYes
        '
        Me.ButYes.Location = New System.Drawing.Point(112, 8)
        Me.ButYes.Name = "ButYes"
        Me.ButYes.Size = New System.Drawing.Size(88, 32)
        Me.ButYes.TabIndex = 0
        Me.ButYes.Text = "YES"
        '
        'sidePict
        '
        Me.sidePict.BackgroundImage = CType(resources.GetObject("sidePict.BackgroundImage"), System.Drawing.Image)
        Me.sidePict.Location = New System.Drawing.Point(8, 8)
        Me.sidePict.Name = "sidePict"
        Me.sidePict.Size = New System.Drawing.Size(160, 296)
        Me.sidePict.TabIndex = 3
        Me.sidePict.TabStop = False
        '
        'LblQuestion
        '
        Me.LblQuestion.Location = New System.Drawing.Point(176, 312)
        Me.LblQuestion.Name = "LblQuestion"
        Me.LblQuestion.Size = New System.Drawing.Size(496, 24)
        Me.LblQuestion.TabIndex = 4
        Me.LblQuestion.Text = "Do you want to proceed?"
        '
        'FormUgradeDialog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(680, 406)
        Me.ControlBox = False
        Me.Controls.Add(Me.LblQuestion)
        Me.Controls.Add(Me.sidePict)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.richTxtMessage)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormUgradeDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FormUgradeDialog"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
