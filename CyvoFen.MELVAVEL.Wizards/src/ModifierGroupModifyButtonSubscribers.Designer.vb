<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModifierGroupModifyButtonSubscribers
    Inherits CyvoFen.MELVAVEL.Wizards.ModifierWizardPage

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
        Me.tvModifierGroup = New System.Windows.Forms.TreeView
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'tvModifierGroup
        '
        Me.tvModifierGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvModifierGroup.Location = New System.Drawing.Point(3, 3)
        Me.tvModifierGroup.Name = "tvModifierGroup"
        Me.tvModifierGroup.Size = New System.Drawing.Size(415, 220)
        Me.tvModifierGroup.TabIndex = 1
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 226)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(415, 50)
        Me.lblErrorMessage.TabIndex = 2
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'ModifierGroupModifyButtonSubscribers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.tvModifierGroup)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ModifierGroupModifyButtonSubscribers"
        Me.Size = New System.Drawing.Size(421, 304)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tvModifierGroup As System.Windows.Forms.TreeView
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label

End Class
