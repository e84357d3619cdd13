<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModifierGroupUpdateButtonSubscribers
    Inherits ModifierWizardPage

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
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.lstModifierButtons = New System.Windows.Forms.ListBox
        Me.dgvButton = New System.Windows.Forms.DataGridView
        CType(Me.dgvButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 394)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(546, 26)
        Me.lblErrorMessage.TabIndex = 2
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lstModifierButtons
        '
        Me.lstModifierButtons.FormattingEnabled = True
        Me.lstModifierButtons.ItemHeight = 15
        Me.lstModifierButtons.Location = New System.Drawing.Point(6, 6)
        Me.lstModifierButtons.Name = "lstModifierButtons"
        Me.lstModifierButtons.Size = New System.Drawing.Size(167, 349)
        Me.lstModifierButtons.TabIndex = 3
        '
        'dgvButton
        '
        Me.dgvButton.AllowUserToAddRows = False
        Me.dgvButton.AllowUserToDeleteRows = False
        Me.dgvButton.AllowUserToResizeRows = False
        Me.dgvButton.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvButton.BackgroundColor = System.Drawing.Color.White
        Me.dgvButton.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvButton.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvButton.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvButton.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvButton.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvButton.Location = New System.Drawing.Point(190, 6)
        Me.dgvButton.Name = "dgvButton"
        Me.dgvButton.RowHeadersVisible = False
        Me.dgvButton.Size = New System.Drawing.Size(239, 396)
        Me.dgvButton.TabIndex = 5
        '
        'ModifierGroupUpdateButtonSubscribers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.dgvButton)
        Me.Controls.Add(Me.lstModifierButtons)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ModifierGroupUpdateButtonSubscribers"
        Me.Size = New System.Drawing.Size(500, 420)
        CType(Me.dgvButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lstModifierButtons As System.Windows.Forms.ListBox
    Friend WithEvents dgvButton As System.Windows.Forms.DataGridView

End Class
