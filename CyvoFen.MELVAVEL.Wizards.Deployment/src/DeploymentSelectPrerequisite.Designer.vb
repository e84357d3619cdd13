<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class DeploymentSelectPrerequisite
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
        Me.flpPrereqs = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblDeploymentText = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'flpPrereqs
        '
        Me.flpPrereqs.AutoScroll = True
        Me.flpPrereqs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpPrereqs.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpPrereqs.Location = New System.Drawing.Point(0, 0)
        Me.flpPrereqs.Name = "flpPrereqs"
        Me.flpPrereqs.Size = New System.Drawing.Size(400, 231)
        Me.flpPrereqs.TabIndex = 3
        Me.flpPrereqs.WrapContents = False
        '
        'lblDeploymentText
        '
        Me.lblDeploymentText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDeploymentText.ForeColor = System.Drawing.Color.Red
        Me.lblDeploymentText.Location = New System.Drawing.Point(-3, 216)
        Me.lblDeploymentText.Name = "lblDeploymentText"
        Me.lblDeploymentText.Size = New System.Drawing.Size(400, 15)
        Me.lblDeploymentText.TabIndex = 4
        Me.lblDeploymentText.Text = "**"
        Me.lblDeploymentText.Visible = False
        '
        'DeploymentSelectPrerequisite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblDeploymentText)
        Me.Controls.Add(Me.flpPrereqs)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DeploymentSelectPrerequisite"
        Me.Size = New System.Drawing.Size(400, 231)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents flpPrereqs As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblDeploymentText As System.Windows.Forms.Label

End Class
