<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiRecChangeButtonSalesModifiersSelectOption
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
        Me.cmdRebuildModifiers = New TorreTo.Shell.CommandButton
        Me.cmdUpdateModifierAdvancedOptions = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdRebuildModifiers
        '
        Me.cmdRebuildModifiers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRebuildModifiers.BackColor = System.Drawing.Color.White
        Me.cmdRebuildModifiers.ClickImage = Nothing
        Me.cmdRebuildModifiers.Description = "Erase the existing modifiers and set them up from scratch."
        Me.cmdRebuildModifiers.Enabled = False
        Me.cmdRebuildModifiers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdRebuildModifiers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdRebuildModifiers.Image = Nothing
        Me.cmdRebuildModifiers.Location = New System.Drawing.Point(3, 3)
        Me.cmdRebuildModifiers.Name = "cmdRebuildModifiers"
        Me.cmdRebuildModifiers.Size = New System.Drawing.Size(497, 64)
        Me.cmdRebuildModifiers.StretchToFit = True
        Me.cmdRebuildModifiers.TabIndex = 1
        Me.cmdRebuildModifiers.Text = "Rebuild Modifiers"
        '
        'cmdUpdateModifierAdvancedOptions
        '
        Me.cmdUpdateModifierAdvancedOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdUpdateModifierAdvancedOptions.BackColor = System.Drawing.Color.White
        Me.cmdUpdateModifierAdvancedOptions.ClickImage = Nothing
        Me.cmdUpdateModifierAdvancedOptions.Description = "Change the existing modifiers advanced options."
        Me.cmdUpdateModifierAdvancedOptions.Enabled = False
        Me.cmdUpdateModifierAdvancedOptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdUpdateModifierAdvancedOptions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdUpdateModifierAdvancedOptions.Image = Nothing
        Me.cmdUpdateModifierAdvancedOptions.Location = New System.Drawing.Point(3, 73)
        Me.cmdUpdateModifierAdvancedOptions.Name = "cmdUpdateModifierAdvancedOptions"
        Me.cmdUpdateModifierAdvancedOptions.Size = New System.Drawing.Size(497, 64)
        Me.cmdUpdateModifierAdvancedOptions.StretchToFit = True
        Me.cmdUpdateModifierAdvancedOptions.TabIndex = 0
        Me.cmdUpdateModifierAdvancedOptions.Text = "Advanced Options"
        '
        'MultiRecChangeButtonSalesModifiersSelectOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdRebuildModifiers)
        Me.Controls.Add(Me.cmdUpdateModifierAdvancedOptions)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MultiRecChangeButtonSalesModifiersSelectOption"
        Me.Size = New System.Drawing.Size(503, 143)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdRebuildModifiers As TorreTo.Shell.CommandButton
    Friend WithEvents cmdUpdateModifierAdvancedOptions As TorreTo.Shell.CommandButton

End Class
