<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonChooseTaxType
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
		Me.linkWhatShouldIDo = New System.Windows.Forms.LinkLabel()
		Me.optNotTaxed = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
		Me.optTaxIncluded = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
		Me.optTaxed = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
		Me.SuspendLayout()
		'
		'linkWhatShouldIDo
		'
		Me.linkWhatShouldIDo.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.linkWhatShouldIDo.Location = New System.Drawing.Point(0, 306)
		Me.linkWhatShouldIDo.Name = "linkWhatShouldIDo"
		Me.linkWhatShouldIDo.Size = New System.Drawing.Size(467, 15)
		Me.linkWhatShouldIDo.TabIndex = 4
		Me.linkWhatShouldIDo.TabStop = True
		Me.linkWhatShouldIDo.Text = "What should I do?"
		Me.linkWhatShouldIDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'optNotTaxed
		'
		Me.optNotTaxed.BackColor = System.Drawing.Color.White
		Me.optNotTaxed.Description = "This is a non-taxed item."
		Me.optNotTaxed.Image = Nothing
		Me.optNotTaxed.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
		Me.optNotTaxed.Location = New System.Drawing.Point(3, 175)
		Me.optNotTaxed.Name = "optNotTaxed"
		Me.optNotTaxed.Size = New System.Drawing.Size(461, 80)
		Me.optNotTaxed.TabIndex = 7
		Me.optNotTaxed.Text = "Not Taxed"
		'
		'optTaxIncluded
		'
		Me.optTaxIncluded.BackColor = System.Drawing.Color.White
		Me.optTaxIncluded.Description = "Tax will be calculated for this item and included in the item price."
		Me.optTaxIncluded.Image = Nothing
		Me.optTaxIncluded.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
		Me.optTaxIncluded.Location = New System.Drawing.Point(3, 89)
		Me.optTaxIncluded.Name = "optTaxIncluded"
		Me.optTaxIncluded.Size = New System.Drawing.Size(461, 80)
		Me.optTaxIncluded.TabIndex = 6
		Me.optTaxIncluded.Text = "Tax Included"
		'
		'optTaxed
		'
		Me.optTaxed.BackColor = System.Drawing.Color.White
		Me.optTaxed.Description = "This is a taxable item."
		Me.optTaxed.Image = Nothing
		Me.optTaxed.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
		Me.optTaxed.Location = New System.Drawing.Point(3, 3)
		Me.optTaxed.Name = "optTaxed"
		Me.optTaxed.Size = New System.Drawing.Size(461, 80)
		Me.optTaxed.TabIndex = 5
		Me.optTaxed.Text = "Taxed"
		'
		'ButtonChooseTaxType
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.Transparent
		Me.Controls.Add(Me.optNotTaxed)
		Me.Controls.Add(Me.optTaxIncluded)
		Me.Controls.Add(Me.optTaxed)
		Me.Controls.Add(Me.linkWhatShouldIDo)
		Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
		Me.Margin = New System.Windows.Forms.Padding(0)
		Me.Name = "ButtonChooseTaxType"
		Me.Size = New System.Drawing.Size(467, 321)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents linkWhatShouldIDo As System.Windows.Forms.LinkLabel
	Friend WithEvents optTaxed As CyvoFen.MELVAVEL.Wizards.VistaRadioButton
	Friend WithEvents optTaxIncluded As CyvoFen.MELVAVEL.Wizards.VistaRadioButton
	Friend WithEvents optNotTaxed As CyvoFen.MELVAVEL.Wizards.VistaRadioButton
End Class
