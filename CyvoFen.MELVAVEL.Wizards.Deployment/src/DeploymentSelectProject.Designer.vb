<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class DeploymentSelectProject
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
        Me.flpProjects = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
        '
        'flpProjects
        '
        Me.flpProjects.AutoScroll = True
        Me.flpProjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpProjects.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpProjects.Location = New System.Drawing.Point(0, 0)
        Me.flpProjects.Name = "flpProjects"
        Me.flpProjects.Size = New System.Drawing.Size(467, 346)
        Me.flpProjects.TabIndex = 0
        Me.flpProjects.WrapContents = False
        '
        'DeploymentSelectProject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.flpProjects)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DeploymentSelectProject"
        Me.Size = New System.Drawing.Size(467, 346)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents flpProjects As System.Windows.Forms.FlowLayoutPanel

End Class
