<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemSelectTaxOverride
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
        Me.cmdYes = New TorreTo.Shell.CommandButton()
        Me.cmdNo = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdYes
        '
        Me.cmdYes.BackColor = System.Drawing.Color.White
        Me.cmdYes.ClickImage = Nothing
        Me.cmdYes.Description = "Taxes will be set based on the items major and minor, and the tax tier the site " & _
            "is a member of."
        Me.cmdYes.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdYes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdYes.Image = Nothing
        Me.cmdYes.Location = New System.Drawing.Point(3, 3)
        Me.cmdYes.Name = "cmdYes"
        Me.cmdYes.Size = New System.Drawing.Size(461, 64)
        Me.cmdYes.StretchToFit = True
        Me.cmdYes.TabIndex = 0
        Me.cmdYes.Text = "Yes, I want MELVAVEL to manage this for me"
        '
        'cmdNo
        '
        Me.cmdNo.BackColor = System.Drawing.Color.White
        Me.cmdNo.ClickImage = Nothing
        Me.cmdNo.Description = "I want to turn on or off taxes for this item globally and ignore each sites tax t" & _
            "ier."
        Me.cmdNo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdNo.Image = Nothing
        Me.cmdNo.Location = New System.Drawing.Point(3, 73)
        Me.cmdNo.Name = "cmdNo"
        Me.cmdNo.Size = New System.Drawing.Size(461, 64)
        Me.cmdNo.StretchToFit = True
        Me.cmdNo.TabIndex = 1
        Me.cmdNo.Text = "No, I do not want MELVAVEL to manage this for me"
        '
        'ItemSelectTaxOverride
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdNo)
        Me.Controls.Add(Me.cmdYes)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemSelectTaxOverride"
        Me.Size = New System.Drawing.Size(467, 143)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdYes As TorreTo.Shell.CommandButton
    Friend WithEvents cmdNo As TorreTo.Shell.CommandButton
End Class
