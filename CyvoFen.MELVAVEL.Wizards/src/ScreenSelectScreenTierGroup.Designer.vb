<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScreenSelectScreenTierGroup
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
        Me.lblGroups = New System.Windows.Forms.Label()
        Me.cmbScreenTierGroups = New System.Windows.Forms.ComboBox()
        Me.cmdGroup = New TorreTo.Shell.CommandButton()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblGroups
        '
        Me.lblGroups.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblGroups.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroups.Location = New System.Drawing.Point(0, 0)
        Me.lblGroups.Name = "lblGroups"
        Me.lblGroups.Size = New System.Drawing.Size(467, 15)
        Me.lblGroups.TabIndex = 0
        Me.lblGroups.Text = "Select a screen tier group"
        Me.lblGroups.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbScreenTierGroups
        '
        Me.cmbScreenTierGroups.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbScreenTierGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScreenTierGroups.FormattingEnabled = True
        Me.cmbScreenTierGroups.Location = New System.Drawing.Point(3, 18)
        Me.cmbScreenTierGroups.Name = "cmbScreenTierGroups"
        Me.cmbScreenTierGroups.Size = New System.Drawing.Size(461, 23)
        Me.cmbScreenTierGroups.TabIndex = 1
        '
        'cmdGroup
        '
        Me.cmdGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdGroup.BackColor = System.Drawing.Color.White
        Me.cmdGroup.ClickImage = Nothing
        Me.cmdGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdGroup.Image = Nothing
        Me.cmdGroup.Location = New System.Drawing.Point(3, 231)
        Me.cmdGroup.Name = "cmdGroup"
        Me.cmdGroup.Size = New System.Drawing.Size(461, 64)
        Me.cmdGroup.StretchToFit = True
        Me.cmdGroup.TabIndex = 3
        Me.cmdGroup.Text = "Add a group"
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.ForeColor = System.Drawing.Color.Black
        Me.lblDescription.Location = New System.Drawing.Point(3, 60)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(461, 50)
        Me.lblDescription.TabIndex = 2
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 209)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(461, 19)
        Me.lblErrorMessage.TabIndex = 7
        Me.lblErrorMessage.Text = "lblErrorMessage"
        Me.lblErrorMessage.Visible = False
        '
        'ScreenSelectScreenTierGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.cmdGroup)
        Me.Controls.Add(Me.cmbScreenTierGroups)
        Me.Controls.Add(Me.lblGroups)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ScreenSelectScreenTierGroup"
        Me.Size = New System.Drawing.Size(467, 295)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblGroups As System.Windows.Forms.Label
    Friend WithEvents cmbScreenTierGroups As System.Windows.Forms.ComboBox
    Friend WithEvents cmdGroup As TorreTo.Shell.CommandButton
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label

End Class
