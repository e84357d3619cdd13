<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemSelectPriceLevelOption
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
        Me.cmdNo = New TorreTo.Shell.CommandButton
        Me.cmdYes = New TorreTo.Shell.CommandButton
        Me.lnkHelpLink = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'cmdNo
        '
        Me.cmdNo.BackColor = System.Drawing.Color.White
        Me.cmdNo.ClickImage = Nothing
        Me.cmdNo.Description = "This item will only have one price during all restaurant shifts."
        Me.cmdNo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdNo.Image = Nothing
        Me.cmdNo.Location = New System.Drawing.Point(3, 73)
        Me.cmdNo.Name = "cmdNo"
        Me.cmdNo.Size = New System.Drawing.Size(334, 64)
        Me.cmdNo.StretchToFit = True
        Me.cmdNo.TabIndex = 1
        Me.cmdNo.Text = "No, I do not want to use price levels"
        '
        'cmdYes
        '
        Me.cmdYes.BackColor = System.Drawing.Color.White
        Me.cmdYes.ClickImage = Nothing
        Me.cmdYes.Description = "This item will have different prices."
        Me.cmdYes.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdYes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdYes.Image = Nothing
        Me.cmdYes.Location = New System.Drawing.Point(3, 3)
        Me.cmdYes.Name = "cmdYes"
        Me.cmdYes.Size = New System.Drawing.Size(334, 64)
        Me.cmdYes.StretchToFit = True
        Me.cmdYes.TabIndex = 0
        Me.cmdYes.Text = "Yes, I want to use price levels"
        '
        'lnkHelpLink
        '
        Me.lnkHelpLink.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpLink.Location = New System.Drawing.Point(0, 145)
        Me.lnkHelpLink.Name = "lnkHelpLink"
        Me.lnkHelpLink.Size = New System.Drawing.Size(340, 15)
        Me.lnkHelpLink.TabIndex = 9
        Me.lnkHelpLink.TabStop = True
        Me.lnkHelpLink.Text = "What are price levels?"
        Me.lnkHelpLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ItemSelectPriceLevelOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelpLink)
        Me.Controls.Add(Me.cmdNo)
        Me.Controls.Add(Me.cmdYes)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemSelectPriceLevelOption"
        Me.Size = New System.Drawing.Size(340, 160)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdNo As TorreTo.Shell.CommandButton
    Friend WithEvents cmdYes As TorreTo.Shell.CommandButton
    Friend WithEvents lnkHelpLink As System.Windows.Forms.LinkLabel

End Class
