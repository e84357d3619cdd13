<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class PriceTierSelectNameChangeAction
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
        Me.cmdChangePTGName = New TorreTo.Shell.CommandButton
        Me.cmdChangePTName = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdChangePTGName
        '
        Me.cmdChangePTGName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChangePTGName.BackColor = System.Drawing.Color.White
        Me.cmdChangePTGName.ClickImage = Nothing
        Me.cmdChangePTGName.Description = "Change the Price Tier Groups name or description."
        Me.cmdChangePTGName.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangePTGName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangePTGName.Image = Nothing
        Me.cmdChangePTGName.Location = New System.Drawing.Point(3, 3)
        Me.cmdChangePTGName.Name = "cmdChangePTGName"
        Me.cmdChangePTGName.Size = New System.Drawing.Size(385, 64)
        Me.cmdChangePTGName.StretchToFit = True
        Me.cmdChangePTGName.TabIndex = 0
        Me.cmdChangePTGName.Text = "Modify the Price Tier Group Name"
        '
        'cmdChangePTName
        '
        Me.cmdChangePTName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChangePTName.BackColor = System.Drawing.Color.White
        Me.cmdChangePTName.ClickImage = Nothing
        Me.cmdChangePTName.Description = "Change a Price Tier name or description."
        Me.cmdChangePTName.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangePTName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangePTName.Image = Nothing
        Me.cmdChangePTName.Location = New System.Drawing.Point(3, 73)
        Me.cmdChangePTName.Name = "cmdChangePTName"
        Me.cmdChangePTName.Size = New System.Drawing.Size(385, 64)
        Me.cmdChangePTName.StretchToFit = True
        Me.cmdChangePTName.TabIndex = 1
        Me.cmdChangePTName.Text = "Modify a Price Tier Name"
        '
        'PriceTierSelectNameChangeAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdChangePTName)
        Me.Controls.Add(Me.cmdChangePTGName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PriceTierSelectNameChangeAction"
        Me.Size = New System.Drawing.Size(391, 147)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdChangePTGName As TorreTo.Shell.CommandButton
    Friend WithEvents cmdChangePTName As TorreTo.Shell.CommandButton

End Class
