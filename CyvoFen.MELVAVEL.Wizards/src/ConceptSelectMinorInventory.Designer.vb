Imports TorreTo.Shell

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConceptSelectMinorInventory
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
        Me.cmdYesEnforceMinorRanges = New TorreTo.Shell.CommandButton
        Me.cmdNoEnforceMinorRanges = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdYesEnforceMinorRanges
        '
        Me.cmdYesEnforceMinorRanges.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdYesEnforceMinorRanges.BackColor = System.Drawing.Color.White
        Me.cmdYesEnforceMinorRanges.ClickImage = Nothing
        Me.cmdYesEnforceMinorRanges.Description = "Set item number ranges for minor categories. "
        Me.cmdYesEnforceMinorRanges.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdYesEnforceMinorRanges.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdYesEnforceMinorRanges.Image = Nothing
        Me.cmdYesEnforceMinorRanges.Location = New System.Drawing.Point(3, 3)
        Me.cmdYesEnforceMinorRanges.Name = "cmdYesEnforceMinorRanges"
        Me.cmdYesEnforceMinorRanges.Size = New System.Drawing.Size(392, 64)
        Me.cmdYesEnforceMinorRanges.StretchToFit = True
        Me.cmdYesEnforceMinorRanges.TabIndex = 2
        Me.cmdYesEnforceMinorRanges.Text = "Yes, enforce item number ranges for minor categories"
        '
        'cmdNoEnforceMinorRanges
        '
        Me.cmdNoEnforceMinorRanges.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNoEnforceMinorRanges.BackColor = System.Drawing.Color.White
        Me.cmdNoEnforceMinorRanges.ClickImage = Nothing
        Me.cmdNoEnforceMinorRanges.Description = "I do not want to enforce ranges for minor categories."
        Me.cmdNoEnforceMinorRanges.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdNoEnforceMinorRanges.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdNoEnforceMinorRanges.Image = Nothing
        Me.cmdNoEnforceMinorRanges.Location = New System.Drawing.Point(3, 73)
        Me.cmdNoEnforceMinorRanges.Name = "cmdNoEnforceMinorRanges"
        Me.cmdNoEnforceMinorRanges.Size = New System.Drawing.Size(392, 64)
        Me.cmdNoEnforceMinorRanges.StretchToFit = True
        Me.cmdNoEnforceMinorRanges.TabIndex = 3
        Me.cmdNoEnforceMinorRanges.Text = "No, do not enforce number ranges for minor categories"
        '
        'ConceptSelectMinorInventory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdYesEnforceMinorRanges)
        Me.Controls.Add(Me.cmdNoEnforceMinorRanges)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConceptSelectMinorInventory"
        Me.Size = New System.Drawing.Size(398, 150)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdYesEnforceMinorRanges As TorreTo.Shell.CommandButton
    Friend WithEvents cmdNoEnforceMinorRanges As TorreTo.Shell.CommandButton
End Class
