<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class PriceTierSelectGroupNameChangeAction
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
        Me.cmdChangeGroup = New TorreTo.Shell.CommandButton()
        Me.cmdChangePriceTier = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdChangeGroup
        '
        Me.cmdChangeGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChangeGroup.BackColor = System.Drawing.Color.White
        Me.cmdChangeGroup.ClickImage = Nothing
        Me.cmdChangeGroup.Description = "I want to edit the name or description for this group."
        Me.cmdChangeGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangeGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangeGroup.Image = Nothing
        Me.cmdChangeGroup.Location = New System.Drawing.Point(3, 3)
        Me.cmdChangeGroup.Name = "cmdChangeGroup"
        Me.cmdChangeGroup.Size = New System.Drawing.Size(501, 64)
        Me.cmdChangeGroup.StretchToFit = True
        Me.cmdChangeGroup.TabIndex = 0
        Me.cmdChangeGroup.Text = "Change the group name or description"
        '
        'cmdChangePriceTier
        '
        Me.cmdChangePriceTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChangePriceTier.BackColor = System.Drawing.Color.White
        Me.cmdChangePriceTier.ClickImage = Nothing
        Me.cmdChangePriceTier.Description = "I want to edit the name or description for a price tier that is contained in this" & _
            " group."
        Me.cmdChangePriceTier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangePriceTier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangePriceTier.Image = Nothing
        Me.cmdChangePriceTier.Location = New System.Drawing.Point(3, 73)
        Me.cmdChangePriceTier.Name = "cmdChangePriceTier"
        Me.cmdChangePriceTier.Size = New System.Drawing.Size(501, 64)
        Me.cmdChangePriceTier.StretchToFit = True
        Me.cmdChangePriceTier.TabIndex = 1
        Me.cmdChangePriceTier.Text = "Change a tiers name or description"
        '
        'PriceTierSelectGroupNameChangeAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdChangePriceTier)
        Me.Controls.Add(Me.cmdChangeGroup)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PriceTierSelectGroupNameChangeAction"
        Me.Size = New System.Drawing.Size(507, 158)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdChangeGroup As TorreTo.Shell.CommandButton
    Friend WithEvents cmdChangePriceTier As TorreTo.Shell.CommandButton
End Class
