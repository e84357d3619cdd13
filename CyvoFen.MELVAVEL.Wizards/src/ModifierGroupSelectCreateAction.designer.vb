<System.ComponentModel.ToolboxItem(False)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModifierGroupSelectCreateAction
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
        Me.linkWhatShouldIDo = New System.Windows.Forms.LinkLabel
        Me.cmdCopyFromExisting = New TorreTo.Shell.CommandButton
        Me.cmdCreateBlank = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'linkWhatShouldIDo
        '
        Me.linkWhatShouldIDo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatShouldIDo.Location = New System.Drawing.Point(0, 168)
        Me.linkWhatShouldIDo.Name = "linkWhatShouldIDo"
        Me.linkWhatShouldIDo.Size = New System.Drawing.Size(419, 15)
        Me.linkWhatShouldIDo.TabIndex = 2
        Me.linkWhatShouldIDo.TabStop = True
        Me.linkWhatShouldIDo.Text = "What should I do?"
        Me.linkWhatShouldIDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCopyFromExisting
        '
        Me.cmdCopyFromExisting.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopyFromExisting.BackColor = System.Drawing.Color.White
        Me.cmdCopyFromExisting.ClickImage = Nothing
        Me.cmdCopyFromExisting.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCopyFromExisting.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCopyFromExisting.Image = Nothing
        Me.cmdCopyFromExisting.Location = New System.Drawing.Point(3, 73)
        Me.cmdCopyFromExisting.Name = "cmdCopyFromExisting"
        Me.cmdCopyFromExisting.Size = New System.Drawing.Size(413, 64)
        Me.cmdCopyFromExisting.TabIndex = 1
        Me.cmdCopyFromExisting.Text = "Copy existing"
        '
        'cmdCreateBlank
        '
        Me.cmdCreateBlank.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCreateBlank.BackColor = System.Drawing.Color.White
        Me.cmdCreateBlank.ClickImage = Nothing
        Me.cmdCreateBlank.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCreateBlank.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCreateBlank.Image = Nothing
        Me.cmdCreateBlank.Location = New System.Drawing.Point(3, 3)
        Me.cmdCreateBlank.Name = "cmdCreateBlank"
        Me.cmdCreateBlank.Size = New System.Drawing.Size(413, 64)
        Me.cmdCreateBlank.StretchToFit = True
        Me.cmdCreateBlank.TabIndex = 0
        Me.cmdCreateBlank.Text = "Create a blank"
        '
        'ModifierGroupSelectCreateAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.linkWhatShouldIDo)
        Me.Controls.Add(Me.cmdCopyFromExisting)
        Me.Controls.Add(Me.cmdCreateBlank)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ModifierGroupSelectCreateAction"
        Me.Size = New System.Drawing.Size(419, 183)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents linkWhatShouldIDo As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdCopyFromExisting As TorreTo.Shell.CommandButton
    Friend WithEvents cmdCreateBlank As TorreTo.Shell.CommandButton

End Class
