<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ProjectSelectProjectSubscription
    Inherits TorreTo.Shell.Wizard.WizardPage

    'Form overrides dispose to clean up the component list.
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
        Me.cmbProjects = New System.Windows.Forms.ComboBox
        Me.lblProjectDescription = New System.Windows.Forms.Label
        Me.cmdProject = New TorreTo.Shell.CommandButton
        Me.lnkHelpLink = New System.Windows.Forms.LinkLabel
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.lblHeaderText = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmbProjects
        '
        Me.cmbProjects.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbProjects.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProjects.FormattingEnabled = True
        Me.cmbProjects.Location = New System.Drawing.Point(3, 18)
        Me.cmbProjects.Name = "cmbProjects"
        Me.cmbProjects.Size = New System.Drawing.Size(464, 23)
        Me.cmbProjects.TabIndex = 7
        '
        'lblProjectDescription
        '
        Me.lblProjectDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProjectDescription.ForeColor = System.Drawing.Color.Black
        Me.lblProjectDescription.Location = New System.Drawing.Point(3, 60)
        Me.lblProjectDescription.Name = "lblProjectDescription"
        Me.lblProjectDescription.Size = New System.Drawing.Size(464, 50)
        Me.lblProjectDescription.TabIndex = 8
        '
        'cmdProject
        '
        Me.cmdProject.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdProject.BackColor = System.Drawing.Color.White
        Me.cmdProject.ClickImage = Nothing
        Me.cmdProject.Description = "Add a new project or manage existing projects."
        Me.cmdProject.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdProject.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdProject.Image = Nothing
        Me.cmdProject.Location = New System.Drawing.Point(0, 221)
        Me.cmdProject.Name = "cmdProject"
        Me.cmdProject.Size = New System.Drawing.Size(467, 64)
        Me.cmdProject.StretchToFit = True
        Me.cmdProject.TabIndex = 10
        Me.cmdProject.Text = "Projects"
        '
        'lnkHelpLink
        '
        Me.lnkHelpLink.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpLink.Location = New System.Drawing.Point(0, 288)
        Me.lnkHelpLink.Name = "lnkHelpLink"
        Me.lnkHelpLink.Size = New System.Drawing.Size(467, 15)
        Me.lnkHelpLink.TabIndex = 11
        Me.lnkHelpLink.TabStop = True
        Me.lnkHelpLink.Text = "What is a project?"
        Me.lnkHelpLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 168)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(464, 50)
        Me.lblErrorMessage.TabIndex = 9
        Me.lblErrorMessage.Visible = False
        '
        'lblHeaderText
        '
        Me.lblHeaderText.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeaderText.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderText.Name = "lblHeaderText"
        Me.lblHeaderText.Size = New System.Drawing.Size(467, 15)
        Me.lblHeaderText.TabIndex = 6
        Me.lblHeaderText.Text = "Select a project"
        Me.lblHeaderText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProjectSelectProjectSubscription
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbProjects)
        Me.Controls.Add(Me.lblProjectDescription)
        Me.Controls.Add(Me.cmdProject)
        Me.Controls.Add(Me.lnkHelpLink)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblHeaderText)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ProjectSelectProjectSubscription"
        Me.Size = New System.Drawing.Size(467, 303)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbProjects As System.Windows.Forms.ComboBox
    Friend WithEvents lblProjectDescription As System.Windows.Forms.Label
    Friend WithEvents cmdProject As TorreTo.Shell.CommandButton
    Friend WithEvents lnkHelpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label

End Class
