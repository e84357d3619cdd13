<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class MultiRecChangeButtonPrepSequence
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
        Me.cmbPrepSequences = New System.Windows.Forms.ComboBox
        Me.lblHeaderText = New System.Windows.Forms.Label
        Me.lbxSelectedButtons = New System.Windows.Forms.ListBox
        Me.lblSelectedButtonsTitle = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmbPrepSequences
        '
        Me.cmbPrepSequences.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPrepSequences.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrepSequences.FormattingEnabled = True
        Me.cmbPrepSequences.Location = New System.Drawing.Point(0, 17)
        Me.cmbPrepSequences.Name = "cmbPrepSequences"
        Me.cmbPrepSequences.Size = New System.Drawing.Size(706, 23)
        Me.cmbPrepSequences.TabIndex = 3
        '
        'lblHeaderText
        '
        Me.lblHeaderText.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeaderText.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderText.Name = "lblHeaderText"
        Me.lblHeaderText.Size = New System.Drawing.Size(712, 15)
        Me.lblHeaderText.TabIndex = 2
        Me.lblHeaderText.Text = "Select New Prep Sequence for Previously Selected Items"
        Me.lblHeaderText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbxSelectedButtons
        '
        Me.lbxSelectedButtons.FormattingEnabled = True
        Me.lbxSelectedButtons.ItemHeight = 15
        Me.lbxSelectedButtons.Location = New System.Drawing.Point(3, 68)
        Me.lbxSelectedButtons.Name = "lbxSelectedButtons"
        Me.lbxSelectedButtons.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lbxSelectedButtons.Size = New System.Drawing.Size(352, 139)
        Me.lbxSelectedButtons.TabIndex = 6
        '
        'lblSelectedButtonsTitle
        '
        Me.lblSelectedButtonsTitle.AutoSize = True
        Me.lblSelectedButtonsTitle.Location = New System.Drawing.Point(0, 47)
        Me.lblSelectedButtonsTitle.Name = "lblSelectedButtonsTitle"
        Me.lblSelectedButtonsTitle.Size = New System.Drawing.Size(152, 15)
        Me.lblSelectedButtonsTitle.TabIndex = 7
        Me.lblSelectedButtonsTitle.Text = "Previously Selected Buttons"
        '
        'MultiRecChangeButtonPrepSequence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblSelectedButtonsTitle)
        Me.Controls.Add(Me.lbxSelectedButtons)
        Me.Controls.Add(Me.cmbPrepSequences)
        Me.Controls.Add(Me.lblHeaderText)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MultiRecChangeButtonPrepSequence"
        Me.Size = New System.Drawing.Size(712, 489)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbPrepSequences As System.Windows.Forms.ComboBox
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label
    Friend WithEvents lbxSelectedButtons As System.Windows.Forms.ListBox
    Friend WithEvents lblSelectedButtonsTitle As System.Windows.Forms.Label
End Class
