<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonSelectAction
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
        Me.linkWhatAreButtons = New System.Windows.Forms.LinkLabel()
        Me.cmdManageButton = New TorreTo.Shell.CommandButton()
        Me.cmdAddButton = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'linkWhatAreButtons
        '
        Me.linkWhatAreButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatAreButtons.Location = New System.Drawing.Point(0, 149)
        Me.linkWhatAreButtons.Name = "linkWhatAreButtons"
        Me.linkWhatAreButtons.Size = New System.Drawing.Size(320, 15)
        Me.linkWhatAreButtons.TabIndex = 2
        Me.linkWhatAreButtons.TabStop = True
        Me.linkWhatAreButtons.Text = "What are buttons?"
        Me.linkWhatAreButtons.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdManageButton
        '
        Me.cmdManageButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageButton.BackColor = System.Drawing.Color.White
        Me.cmdManageButton.ClickImage = Nothing
        Me.cmdManageButton.Description = "Change the settings of a button. Turn a button on or off."
        Me.cmdManageButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageButton.Image = Nothing
        Me.cmdManageButton.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageButton.Name = "cmdManageButton"
        Me.cmdManageButton.Size = New System.Drawing.Size(314, 64)
        Me.cmdManageButton.StretchToFit = True
        Me.cmdManageButton.TabIndex = 1
        Me.cmdManageButton.Text = "Manage a button"
        '
        'cmdAddButton
        '
        Me.cmdAddButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddButton.BackColor = System.Drawing.Color.White
        Me.cmdAddButton.ClickImage = Nothing
        Me.cmdAddButton.Description = "Create and set up a new button."
        Me.cmdAddButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddButton.Image = Nothing
        Me.cmdAddButton.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddButton.Name = "cmdAddButton"
        Me.cmdAddButton.Size = New System.Drawing.Size(314, 64)
        Me.cmdAddButton.StretchToFit = True
        Me.cmdAddButton.TabIndex = 0
        Me.cmdAddButton.Text = "Add a button"
        '
        'ButtonSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.linkWhatAreButtons)
        Me.Controls.Add(Me.cmdManageButton)
        Me.Controls.Add(Me.cmdAddButton)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonSelectAction"
        Me.Size = New System.Drawing.Size(320, 164)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents linkWhatAreButtons As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdManageButton As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAddButton As TorreTo.Shell.CommandButton

End Class
