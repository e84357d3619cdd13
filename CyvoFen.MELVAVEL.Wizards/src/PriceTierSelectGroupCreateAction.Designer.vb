<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriceTierSelectGroupCreateAction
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
        Me.cmdCopyFromExisting = New TorreTo.Shell.CommandButton
        Me.cmdCreateBlankPriceTierGroup = New TorreTo.Shell.CommandButton
        Me.lnkHelptext = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'cmdCopyFromExisting
        '
        Me.cmdCopyFromExisting.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopyFromExisting.BackColor = System.Drawing.Color.White
        Me.cmdCopyFromExisting.ClickImage = Nothing
        Me.cmdCopyFromExisting.Description = "Select an existing price tier group and create a copy. Make necessary changes <br" & _
            ">to the new price tier group and save it."
        Me.cmdCopyFromExisting.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCopyFromExisting.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCopyFromExisting.Image = Nothing
        Me.cmdCopyFromExisting.Location = New System.Drawing.Point(3, 73)
        Me.cmdCopyFromExisting.Name = "cmdCopyFromExisting"
        Me.cmdCopyFromExisting.Size = New System.Drawing.Size(408, 64)
        Me.cmdCopyFromExisting.TabIndex = 1
        Me.cmdCopyFromExisting.Text = "Copy from an existing price tier group and let me modify it"
        '
        'cmdCreateBlankPriceTierGroup
        '
        Me.cmdCreateBlankPriceTierGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCreateBlankPriceTierGroup.BackColor = System.Drawing.Color.White
        Me.cmdCreateBlankPriceTierGroup.ClickImage = Nothing
        Me.cmdCreateBlankPriceTierGroup.Description = "Name and describe the price tier group. If you create a blank price tier group, yo" & _
            "u <br>will need to set pricing for every item in your POSitouch database. "
        Me.cmdCreateBlankPriceTierGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCreateBlankPriceTierGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCreateBlankPriceTierGroup.Image = Nothing
        Me.cmdCreateBlankPriceTierGroup.Location = New System.Drawing.Point(3, 3)
        Me.cmdCreateBlankPriceTierGroup.Name = "cmdCreateBlankPriceTierGroup"
        Me.cmdCreateBlankPriceTierGroup.Size = New System.Drawing.Size(408, 64)
        Me.cmdCreateBlankPriceTierGroup.TabIndex = 0
        Me.cmdCreateBlankPriceTierGroup.Text = "Create a blank price tier group, I want to build it from scratch"
        '
        'lnkHelptext
        '
        Me.lnkHelptext.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelptext.Location = New System.Drawing.Point(0, 155)
        Me.lnkHelptext.Name = "lnkHelptext"
        Me.lnkHelptext.Size = New System.Drawing.Size(414, 15)
        Me.lnkHelptext.TabIndex = 2
        Me.lnkHelptext.TabStop = True
        Me.lnkHelptext.Text = "What should I do?"
        Me.lnkHelptext.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PriceTierSelectGroupCreateAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelptext)
        Me.Controls.Add(Me.cmdCopyFromExisting)
        Me.Controls.Add(Me.cmdCreateBlankPriceTierGroup)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PriceTierSelectGroupCreateAction"
        Me.Size = New System.Drawing.Size(414, 170)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCreateBlankPriceTierGroup As TorreTo.Shell.CommandButton
    Friend WithEvents cmdCopyFromExisting As TorreTo.Shell.CommandButton
    Friend WithEvents lnkHelptext As System.Windows.Forms.LinkLabel

End Class
