<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlProgress
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainTablePanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabStepText = New System.Windows.Forms.Label()
        Me.LabTitle = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabMsg = New System.Windows.Forms.Label()
        Me.ChkNoMore = New System.Windows.Forms.CheckBox()
        Me.mainTablePanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainTablePanel
        '
        Me.mainTablePanel.ColumnCount = 1
        Me.mainTablePanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.mainTablePanel.Controls.Add(Me.ProgressBar1, 0, 1)
        Me.mainTablePanel.Controls.Add(Me.Panel1, 0, 0)
        Me.mainTablePanel.Controls.Add(Me.Panel2, 0, 2)
        Me.mainTablePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mainTablePanel.Location = New System.Drawing.Point(0, 0)
        Me.mainTablePanel.Name = "mainTablePanel"
        Me.mainTablePanel.RowCount = 3
        Me.mainTablePanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 57.47126!))
        Me.mainTablePanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 42.52874!))
        Me.mainTablePanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.mainTablePanel.Size = New System.Drawing.Size(382, 132)
        Me.mainTablePanel.TabIndex = 0
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 58)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(376, 35)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.LabStepText)
        Me.Panel1.Controls.Add(Me.LabTitle)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(376, 49)
        Me.Panel1.TabIndex = 1
        '
        'LabStepText
        '
        Me.LabStepText.AutoSize = True
        Me.LabStepText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabStepText.Location = New System.Drawing.Point(0, 36)
        Me.LabStepText.Name = "LabStepText"
        Me.LabStepText.Size = New System.Drawing.Size(39, 13)
        Me.LabStepText.TabIndex = 1
        Me.LabStepText.Text = "Label1"
        '
        'LabTitle
        '
        Me.LabTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabTitle.Name = "LabTitle"
        Me.LabTitle.Size = New System.Drawing.Size(376, 13)
        Me.LabTitle.TabIndex = 0
        Me.LabTitle.Text = "Title"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.LabMsg)
        Me.Panel2.Controls.Add(Me.ChkNoMore)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 99)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(376, 30)
        Me.Panel2.TabIndex = 2
        '
        'LabMsg
        '
        Me.LabMsg.AutoSize = True
        Me.LabMsg.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabMsg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabMsg.Location = New System.Drawing.Point(134, 0)
        Me.LabMsg.Name = "LabMsg"
        Me.LabMsg.Size = New System.Drawing.Size(101, 13)
        Me.LabMsg.TabIndex = 1
        Me.LabMsg.Text = "Extra Message here"
        '
        'ChkNoMore
        '
        Me.ChkNoMore.AutoSize = True
        Me.ChkNoMore.Dock = System.Windows.Forms.DockStyle.Left
        Me.ChkNoMore.Location = New System.Drawing.Point(0, 0)
        Me.ChkNoMore.Name = "ChkNoMore"
        Me.ChkNoMore.Size = New System.Drawing.Size(134, 30)
        Me.ChkNoMore.TabIndex = 0
        Me.ChkNoMore.Text = "Do not show this again"
        Me.ChkNoMore.UseVisualStyleBackColor = True
        Me.ChkNoMore.Visible = False
        '
        'ctlProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.mainTablePanel)
        Me.Name = "ctlProgress"
        Me.Size = New System.Drawing.Size(382, 132)
        Me.mainTablePanel.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mainTablePanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabStepText As System.Windows.Forms.Label
    Friend WithEvents LabTitle As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ChkNoMore As System.Windows.Forms.CheckBox
    Friend WithEvents LabMsg As System.Windows.Forms.Label

End Class
