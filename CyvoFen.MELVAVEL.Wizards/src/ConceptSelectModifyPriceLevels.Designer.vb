<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), _
 System.ComponentModel.ToolboxItem(False)> _
Partial Class ConceptSelectModifyPriceLevels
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
        Me.cmdUpdatePriceLevels = New TorreTo.Shell.CommandButton()
        Me.cmdCancelUpdate = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdUpdatePriceLevels
        '
        Me.cmdUpdatePriceLevels.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdUpdatePriceLevels.BackColor = System.Drawing.Color.White
        Me.cmdUpdatePriceLevels.ClickImage = Nothing
        Me.cmdUpdatePriceLevels.Description = "I want to add the additional price levels."
        Me.cmdUpdatePriceLevels.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdUpdatePriceLevels.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdUpdatePriceLevels.Image = Nothing
        Me.cmdUpdatePriceLevels.Location = New System.Drawing.Point(3, 3)
        Me.cmdUpdatePriceLevels.Name = "cmdUpdatePriceLevels"
        Me.cmdUpdatePriceLevels.Size = New System.Drawing.Size(459, 64)
        Me.cmdUpdatePriceLevels.StretchToFit = True
        Me.cmdUpdatePriceLevels.TabIndex = 0
        Me.cmdUpdatePriceLevels.Text = "Yes, I want to manage price levels"
        '
        'cmdCancelUpdate
        '
        Me.cmdCancelUpdate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelUpdate.BackColor = System.Drawing.Color.White
        Me.cmdCancelUpdate.ClickImage = Nothing
        Me.cmdCancelUpdate.Description = "I will not be able to add the current button."
        Me.cmdCancelUpdate.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCancelUpdate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCancelUpdate.Image = Nothing
        Me.cmdCancelUpdate.Location = New System.Drawing.Point(3, 73)
        Me.cmdCancelUpdate.Name = "cmdCancelUpdate"
        Me.cmdCancelUpdate.Size = New System.Drawing.Size(459, 64)
        Me.cmdCancelUpdate.StretchToFit = True
        Me.cmdCancelUpdate.TabIndex = 1
        Me.cmdCancelUpdate.Text = "No, I dont want to manage price levels"
        '
        'ConceptSelectModifyPriceLevels
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdUpdatePriceLevels)
        Me.Controls.Add(Me.cmdCancelUpdate)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConceptSelectModifyPriceLevels"
        Me.Size = New System.Drawing.Size(465, 153)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdUpdatePriceLevels As TorreTo.Shell.CommandButton
    Friend WithEvents cmdCancelUpdate As TorreTo.Shell.CommandButton

End Class
