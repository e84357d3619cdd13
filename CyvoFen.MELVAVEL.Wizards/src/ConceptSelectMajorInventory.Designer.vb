Imports TorreTo.Shell

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConceptSelectMajorInventory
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
        Me.cmdYesEnforceMajorRanges = New TorreTo.Shell.CommandButton
        Me.cmdNoEnforceMajorRanges = New TorreTo.Shell.CommandButton
        Me.lnkHelpText = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'cmdYesEnforceMajorRanges
        '
        Me.cmdYesEnforceMajorRanges.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdYesEnforceMajorRanges.BackColor = System.Drawing.Color.White
        Me.cmdYesEnforceMajorRanges.ClickImage = Nothing
        Me.cmdYesEnforceMajorRanges.Description = "Set item number ranges by major category. You will also have the option to <br>set " & _
            "number ranges for minor categories."
        Me.cmdYesEnforceMajorRanges.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdYesEnforceMajorRanges.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdYesEnforceMajorRanges.Image = Nothing
        Me.cmdYesEnforceMajorRanges.Location = New System.Drawing.Point(3, 3)
        Me.cmdYesEnforceMajorRanges.Name = "cmdYesEnforceMajorRanges"
        Me.cmdYesEnforceMajorRanges.Size = New System.Drawing.Size(425, 64)
        Me.cmdYesEnforceMajorRanges.StretchToFit = True
        Me.cmdYesEnforceMajorRanges.TabIndex = 0
        Me.cmdYesEnforceMajorRanges.Text = "Yes, enforce item ranges"
        '
        'cmdNoEnforceMajorRanges
        '
        Me.cmdNoEnforceMajorRanges.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNoEnforceMajorRanges.BackColor = System.Drawing.Color.White
        Me.cmdNoEnforceMajorRanges.ClickImage = Nothing
        Me.cmdNoEnforceMajorRanges.Description = "The application will assign the next available number to new items."
        Me.cmdNoEnforceMajorRanges.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdNoEnforceMajorRanges.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdNoEnforceMajorRanges.Image = Nothing
        Me.cmdNoEnforceMajorRanges.Location = New System.Drawing.Point(3, 73)
        Me.cmdNoEnforceMajorRanges.Name = "cmdNoEnforceMajorRanges"
        Me.cmdNoEnforceMajorRanges.Size = New System.Drawing.Size(425, 64)
        Me.cmdNoEnforceMajorRanges.StretchToFit = True
        Me.cmdNoEnforceMajorRanges.TabIndex = 1
        Me.cmdNoEnforceMajorRanges.Text = "No, do not enforce item ranges"
        '
        'lnkHelpText
        '
        Me.lnkHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpText.Location = New System.Drawing.Point(0, 322)
        Me.lnkHelpText.Name = "lnkHelpText"
        Me.lnkHelpText.Size = New System.Drawing.Size(431, 15)
        Me.lnkHelpText.TabIndex = 2
        Me.lnkHelpText.TabStop = True
        Me.lnkHelpText.Text = "Help Text"
        '
        'ConceptSelectMajorInventory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelpText)
        Me.Controls.Add(Me.cmdYesEnforceMajorRanges)
        Me.Controls.Add(Me.cmdNoEnforceMajorRanges)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConceptSelectMajorInventory"
        Me.Size = New System.Drawing.Size(431, 337)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdYesEnforceMajorRanges As TorreTo.Shell.CommandButton
    Friend WithEvents cmdNoEnforceMajorRanges As TorreTo.Shell.CommandButton
    Friend WithEvents lnkHelpText As System.Windows.Forms.LinkLabel

End Class
