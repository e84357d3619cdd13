<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ScreenSelectProject
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdProject = New TorreTo.Shell.CommandButton()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lblHeaderText = New System.Windows.Forms.Label()
        Me.lblProjectDescription = New System.Windows.Forms.Label()
        Me.cmbProjects = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'cmdProject
        '
        Me.cmdProject.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdProject.BackColor = System.Drawing.Color.White
        Me.cmdProject.ClickImage = Nothing
        Me.cmdProject.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdProject.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdProject.Image = Nothing
        Me.cmdProject.Location = New System.Drawing.Point(3, 231)
        Me.cmdProject.Name = "cmdProject"
        Me.cmdProject.Size = New System.Drawing.Size(461, 64)
        Me.cmdProject.StretchToFit = True
        Me.cmdProject.TabIndex = 4
        Me.cmdProject.Text = "Add a project"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 178)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(461, 50)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Visible = False
        '
        'lblHeaderText
        '
        Me.lblHeaderText.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeaderText.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderText.Name = "lblHeaderText"
        Me.lblHeaderText.Size = New System.Drawing.Size(467, 15)
        Me.lblHeaderText.TabIndex = 0
        Me.lblHeaderText.Text = "Select a project"
        Me.lblHeaderText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblProjectDescription
        '
        Me.lblProjectDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProjectDescription.ForeColor = System.Drawing.Color.Black
        Me.lblProjectDescription.Location = New System.Drawing.Point(3, 60)
        Me.lblProjectDescription.Name = "lblProjectDescription"
        Me.lblProjectDescription.Size = New System.Drawing.Size(461, 50)
        Me.lblProjectDescription.TabIndex = 2
        '
        'cmbProjects
        '
        Me.cmbProjects.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbProjects.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProjects.FormattingEnabled = True
        Me.cmbProjects.Location = New System.Drawing.Point(3, 18)
        Me.cmbProjects.Name = "cmbProjects"
        Me.cmbProjects.Size = New System.Drawing.Size(461, 23)
        Me.cmbProjects.TabIndex = 1
        '
        'ScreenSelectProject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbProjects)
        Me.Controls.Add(Me.lblProjectDescription)
        Me.Controls.Add(Me.cmdProject)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblHeaderText)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ScreenSelectProject"
        Me.Size = New System.Drawing.Size(467, 295)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdProject As TorreTo.Shell.CommandButton
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label
    Friend WithEvents lblProjectDescription As System.Windows.Forms.Label
    Friend WithEvents cmbProjects As System.Windows.Forms.ComboBox
End Class
