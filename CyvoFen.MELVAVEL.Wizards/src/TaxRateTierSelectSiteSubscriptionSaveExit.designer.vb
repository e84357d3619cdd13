<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaxRateTierSelectSiteSubscriptionSaveExit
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
        Me.cmdSaveChangesNo = New TorreTo.Shell.CommandButton()
        Me.cmdSaveChangesYes = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdSaveChangesNo
        '
        Me.cmdSaveChangesNo.BackColor = System.Drawing.Color.White
        Me.cmdSaveChangesNo.ClickImage = Nothing
        Me.cmdSaveChangesNo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSaveChangesNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSaveChangesNo.Image = Nothing
        Me.cmdSaveChangesNo.Location = New System.Drawing.Point(3, 73)
        Me.cmdSaveChangesNo.Name = "cmdSaveChangesNo"
        Me.cmdSaveChangesNo.Size = New System.Drawing.Size(298, 64)
        Me.cmdSaveChangesNo.StretchToFit = True
        Me.cmdSaveChangesNo.TabIndex = 1
        Me.cmdSaveChangesNo.Text = "No, I do not want to save my changes"
        '
        'cmdSaveChangesYes
        '
        Me.cmdSaveChangesYes.BackColor = System.Drawing.Color.White
        Me.cmdSaveChangesYes.ClickImage = Nothing
        Me.cmdSaveChangesYes.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSaveChangesYes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSaveChangesYes.Image = Nothing
        Me.cmdSaveChangesYes.Location = New System.Drawing.Point(3, 3)
        Me.cmdSaveChangesYes.Name = "cmdSaveChangesYes"
        Me.cmdSaveChangesYes.Size = New System.Drawing.Size(298, 64)
        Me.cmdSaveChangesYes.StretchToFit = True
        Me.cmdSaveChangesYes.TabIndex = 0
        Me.cmdSaveChangesYes.Text = "Yes, I want to save the changes I've made"
        '
        'TaxTierSaveExit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdSaveChangesNo)
        Me.Controls.Add(Me.cmdSaveChangesYes)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "TaxTierSaveExit"
        Me.Size = New System.Drawing.Size(304, 153)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdSaveChangesNo As TorreTo.Shell.CommandButton
    Friend WithEvents cmdSaveChangesYes As TorreTo.Shell.CommandButton
End Class
