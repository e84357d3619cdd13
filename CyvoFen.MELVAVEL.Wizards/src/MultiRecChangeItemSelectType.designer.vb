<System.ComponentModel.ToolboxItem(False)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiRecChangeItemSelectType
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
    Me.cmdTaxPrep = New TorreTo.Shell.CommandButton()
    Me.cmdNameDescColor = New TorreTo.Shell.CommandButton()
    Me.cmdProject = New TorreTo.Shell.CommandButton()
    Me.cmdOptions = New TorreTo.Shell.CommandButton()
    Me.cmdPriceModel = New TorreTo.Shell.CommandButton()
    Me.SuspendLayout()
    '
    'cmdTaxPrep
    '
    Me.cmdTaxPrep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdTaxPrep.BackColor = System.Drawing.Color.White
    Me.cmdTaxPrep.ClickImage = Nothing
    Me.cmdTaxPrep.Description = "Modify the taxability, prep routing, prep sequencing, or prep options."
    Me.cmdTaxPrep.Enabled = False
    Me.cmdTaxPrep.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.cmdTaxPrep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
    Me.cmdTaxPrep.Image = Nothing
    Me.cmdTaxPrep.Location = New System.Drawing.Point(3, 73)
    Me.cmdTaxPrep.Name = "cmdTaxPrep"
    Me.cmdTaxPrep.Size = New System.Drawing.Size(497, 64)
    Me.cmdTaxPrep.StretchToFit = True
    Me.cmdTaxPrep.TabIndex = 1
    Me.cmdTaxPrep.Text = "Taxability and Prep Settings"
    '
    'cmdNameDescColor
    '
    Me.cmdNameDescColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdNameDescColor.BackColor = System.Drawing.Color.White
    Me.cmdNameDescColor.ClickImage = Nothing
    Me.cmdNameDescColor.Description = "Modify the names, descriptions, and colors."
    Me.cmdNameDescColor.Enabled = False
    Me.cmdNameDescColor.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.cmdNameDescColor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
    Me.cmdNameDescColor.Image = Nothing
    Me.cmdNameDescColor.Location = New System.Drawing.Point(3, 3)
    Me.cmdNameDescColor.Name = "cmdNameDescColor"
    Me.cmdNameDescColor.Size = New System.Drawing.Size(497, 64)
    Me.cmdNameDescColor.StretchToFit = True
    Me.cmdNameDescColor.TabIndex = 0
    Me.cmdNameDescColor.Text = "Name, Description, and Color"
    '
    'cmdProject
    '
    Me.cmdProject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdProject.BackColor = System.Drawing.Color.White
    Me.cmdProject.ClickImage = Nothing
    Me.cmdProject.Description = "Change the Project."
    Me.cmdProject.Enabled = False
    Me.cmdProject.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.cmdProject.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
    Me.cmdProject.Image = Nothing
    Me.cmdProject.Location = New System.Drawing.Point(3, 213)
    Me.cmdProject.Name = "cmdProject"
    Me.cmdProject.Size = New System.Drawing.Size(497, 64)
    Me.cmdProject.StretchToFit = True
    Me.cmdProject.TabIndex = 3
    Me.cmdProject.Text = "Project"
    '
    'cmdOptions
    '
    Me.cmdOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdOptions.BackColor = System.Drawing.Color.White
    Me.cmdOptions.ClickImage = Nothing
    Me.cmdOptions.Description = "Modify the advanced options."
    Me.cmdOptions.Enabled = False
    Me.cmdOptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.cmdOptions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
    Me.cmdOptions.Image = Nothing
    Me.cmdOptions.Location = New System.Drawing.Point(3, 283)
    Me.cmdOptions.Name = "cmdOptions"
    Me.cmdOptions.Size = New System.Drawing.Size(497, 64)
    Me.cmdOptions.StretchToFit = True
    Me.cmdOptions.TabIndex = 4
    Me.cmdOptions.Text = "Advanced Options"
    '
    'cmdPriceModel
    '
    Me.cmdPriceModel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdPriceModel.BackColor = System.Drawing.Color.White
    Me.cmdPriceModel.ClickImage = Nothing
    Me.cmdPriceModel.Description = "Item price will be managed locally"
    Me.cmdPriceModel.Enabled = False
    Me.cmdPriceModel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.cmdPriceModel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
    Me.cmdPriceModel.Image = Nothing
    Me.cmdPriceModel.Location = New System.Drawing.Point(3, 143)
    Me.cmdPriceModel.Name = "cmdPriceModel"
    Me.cmdPriceModel.Size = New System.Drawing.Size(497, 64)
    Me.cmdPriceModel.StretchToFit = True
    Me.cmdPriceModel.TabIndex = 2
    Me.cmdPriceModel.Text = "Pricing Manage Locally"
    '
    'MultiRecChangeItemSelectType
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Transparent
    Me.Controls.Add(Me.cmdOptions)
    Me.Controls.Add(Me.cmdProject)
    Me.Controls.Add(Me.cmdPriceModel)
    Me.Controls.Add(Me.cmdTaxPrep)
    Me.Controls.Add(Me.cmdNameDescColor)
    Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
    Me.Margin = New System.Windows.Forms.Padding(0)
    Me.Name = "MultiRecChangeItemSelectType"
    Me.Size = New System.Drawing.Size(503, 366)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents cmdTaxPrep As TorreTo.Shell.CommandButton
  Friend WithEvents cmdNameDescColor As TorreTo.Shell.CommandButton
  Friend WithEvents cmdProject As TorreTo.Shell.CommandButton
  Friend WithEvents cmdOptions As TorreTo.Shell.CommandButton
  Friend WithEvents cmdPriceModel As TorreTo.Shell.CommandButton

End Class
