<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(false)> _
Partial Class ItemSelectDiscountOverride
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

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdYes = New TorreTo.Shell.CommandButton
        Me.cmdNo = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdYes
        '
        Me.cmdYes.BackColor = System.Drawing.Color.White
        Me.cmdYes.ClickImage = Nothing
        Me.cmdYes.Description = "Discounts will be set based on the items major and minor, and the<br>discounts tie" & _
            "r the site is a member of."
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
        Me.cmdNo.Description = "I want to turn on or off available discounts for thi sitem globally and<br>ignore e" & _
            "ach sites discount tier."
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
        'ItemSelectDiscountOverride
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdNo)
        Me.Controls.Add(Me.cmdYes)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemSelectDiscountOverride"
        Me.Size = New System.Drawing.Size(467, 143)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdYes As TorreTo.Shell.CommandButton
    Friend WithEvents cmdNo As TorreTo.Shell.CommandButton

End Class
