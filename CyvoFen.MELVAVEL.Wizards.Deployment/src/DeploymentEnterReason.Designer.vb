<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class DeploymentEnterReason
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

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
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.txtDeploymentReason = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 230)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(336, 50)
        Me.lblErrorMessage.TabIndex = 6
        Me.lblErrorMessage.Text = "lblErrorMessage"
        Me.lblErrorMessage.Visible = False
        '
        'txtDeploymentReason
        '
        Me.txtDeploymentReason.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDeploymentReason.Border.Class = "TextBoxBorder"
        Me.txtDeploymentReason.Location = New System.Drawing.Point(0, 0)
        Me.txtDeploymentReason.MaxLength = 254
        Me.txtDeploymentReason.Multiline = True
        Me.txtDeploymentReason.Name = "txtDeploymentReason"
        Me.txtDeploymentReason.Size = New System.Drawing.Size(342, 194)
        Me.txtDeploymentReason.TabIndex = 4
        '
        'DeploymentEnterReason
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtDeploymentReason)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DeploymentEnterReason"
        Me.Size = New System.Drawing.Size(342, 301)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents txtDeploymentReason As DevComponents.DotNetBar.Controls.TextBoxX

End Class
