<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectSelectAction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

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
        Me.linkWhatAreProjects = New System.Windows.Forms.LinkLabel()
        Me.cmdManageProject = New TorreTo.Shell.CommandButton()
        Me.cmdAddProject = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'linkWhatAreProjects
        '
        Me.linkWhatAreProjects.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatAreProjects.Location = New System.Drawing.Point(0, 154)
        Me.linkWhatAreProjects.Name = "linkWhatAreProjects"
        Me.linkWhatAreProjects.Size = New System.Drawing.Size(435, 15)
        Me.linkWhatAreProjects.TabIndex = 2
        Me.linkWhatAreProjects.TabStop = True
        Me.linkWhatAreProjects.Text = "What are projects?"
        Me.linkWhatAreProjects.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdManageProject
        '
        Me.cmdManageProject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageProject.BackColor = System.Drawing.Color.White
        Me.cmdManageProject.ClickImage = Nothing
        Me.cmdManageProject.Description = "Change the settings of a project. Turn a project on or off."
        Me.cmdManageProject.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageProject.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageProject.Image = Nothing
        Me.cmdManageProject.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageProject.Name = "cmdManageProject"
        Me.cmdManageProject.Size = New System.Drawing.Size(429, 64)
        Me.cmdManageProject.StretchToFit = True
        Me.cmdManageProject.TabIndex = 1
        Me.cmdManageProject.Text = "Manage a project"
        '
        'cmdAddProject
        '
        Me.cmdAddProject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddProject.BackColor = System.Drawing.Color.White
        Me.cmdAddProject.ClickImage = Nothing
        Me.cmdAddProject.Description = "Create and set up a new project."
        Me.cmdAddProject.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddProject.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddProject.Image = Nothing
        Me.cmdAddProject.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddProject.Name = "cmdAddProject"
        Me.cmdAddProject.Size = New System.Drawing.Size(429, 64)
        Me.cmdAddProject.StretchToFit = True
        Me.cmdAddProject.TabIndex = 0
        Me.cmdAddProject.Text = "Add a project"
        '
        'ProjectSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.linkWhatAreProjects)
        Me.Controls.Add(Me.cmdManageProject)
        Me.Controls.Add(Me.cmdAddProject)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ProjectSelectAction"
        Me.Size = New System.Drawing.Size(435, 169)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents linkWhatAreProjects As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdManageProject As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAddProject As TorreTo.Shell.CommandButton

End Class
