<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScreenTierGroupSelectModifyAction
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
        Me.cmdModifyAllSettings = New TorreTo.Shell.CommandButton
        Me.cmdModifyScreenTiers = New TorreTo.Shell.CommandButton
        Me.cmdModifySites = New TorreTo.Shell.CommandButton
        Me.cmdViewScreens = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdModifyAllSettings
        '
        Me.cmdModifyAllSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModifyAllSettings.BackColor = System.Drawing.Color.White
        Me.cmdModifyAllSettings.ClickImage = Nothing
        Me.cmdModifyAllSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdModifyAllSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdModifyAllSettings.Image = Nothing
        Me.cmdModifyAllSettings.Location = New System.Drawing.Point(3, 3)
        Me.cmdModifyAllSettings.Name = "cmdModifyAllSettings"
        Me.cmdModifyAllSettings.Size = New System.Drawing.Size(376, 64)
        Me.cmdModifyAllSettings.StretchToFit = True
        Me.cmdModifyAllSettings.TabIndex = 2
        Me.cmdModifyAllSettings.Text = "Modify All Settings"
        '
        'cmdModifyScreenTiers
        '
        Me.cmdModifyScreenTiers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModifyScreenTiers.BackColor = System.Drawing.Color.White
        Me.cmdModifyScreenTiers.ClickImage = Nothing
        Me.cmdModifyScreenTiers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdModifyScreenTiers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdModifyScreenTiers.Image = Nothing
        Me.cmdModifyScreenTiers.Location = New System.Drawing.Point(3, 73)
        Me.cmdModifyScreenTiers.Name = "cmdModifyScreenTiers"
        Me.cmdModifyScreenTiers.Size = New System.Drawing.Size(376, 64)
        Me.cmdModifyScreenTiers.StretchToFit = True
        Me.cmdModifyScreenTiers.TabIndex = 3
        Me.cmdModifyScreenTiers.Text = "Modify Screen Tiers in this Group"
        '
        'cmdModifySites
        '
        Me.cmdModifySites.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModifySites.BackColor = System.Drawing.Color.White
        Me.cmdModifySites.ClickImage = Nothing
        Me.cmdModifySites.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdModifySites.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdModifySites.Image = Nothing
        Me.cmdModifySites.Location = New System.Drawing.Point(3, 143)
        Me.cmdModifySites.Name = "cmdModifySites"
        Me.cmdModifySites.Size = New System.Drawing.Size(376, 64)
        Me.cmdModifySites.StretchToFit = True
        Me.cmdModifySites.TabIndex = 4
        Me.cmdModifySites.Text = "Modify Site Assignments to Tiers in this Group"
        '
        'cmdViewScreens
        '
        Me.cmdViewScreens.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdViewScreens.BackColor = System.Drawing.Color.White
        Me.cmdViewScreens.ClickImage = Nothing
        Me.cmdViewScreens.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdViewScreens.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdViewScreens.Image = Nothing
        Me.cmdViewScreens.Location = New System.Drawing.Point(3, 213)
        Me.cmdViewScreens.Name = "cmdViewScreens"
        Me.cmdViewScreens.Size = New System.Drawing.Size(376, 64)
        Me.cmdViewScreens.StretchToFit = True
        Me.cmdViewScreens.TabIndex = 5
        Me.cmdViewScreens.Text = "View Screens Using this Group"
        '
        'ScreenTierGroupSelectModifyAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdViewScreens)
        Me.Controls.Add(Me.cmdModifySites)
        Me.Controls.Add(Me.cmdModifyScreenTiers)
        Me.Controls.Add(Me.cmdModifyAllSettings)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ScreenTierGroupSelectModifyAction"
        Me.Size = New System.Drawing.Size(382, 304)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdModifyAllSettings As TorreTo.Shell.CommandButton
    Friend WithEvents cmdModifyScreenTiers As TorreTo.Shell.CommandButton
    Friend WithEvents cmdModifySites As TorreTo.Shell.CommandButton
    Friend WithEvents cmdViewScreens As TorreTo.Shell.CommandButton
End Class
