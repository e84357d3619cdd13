<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonFunctionChooseMemoTypeOptions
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
		Me.optNumericMemoType = New VistaRadioButton()
		Me.optAlphanumericMemoType = New VistaRadioButton()
		Me.SuspendLayout()
		'
		'optNumericMemoType
		'
		Me.optNumericMemoType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.optNumericMemoType.BackColor = System.Drawing.Color.White
		Me.optNumericMemoType.Description = ""
		Me.optNumericMemoType.Image = Nothing
		Me.optNumericMemoType.ImageType = VistaRadioButton.ImageTypes.CheckShield
		Me.optNumericMemoType.Location = New System.Drawing.Point(3, 89)
		Me.optNumericMemoType.Name = "optNumericMemoType"
		Me.optNumericMemoType.Size = New System.Drawing.Size(586, 80)
		Me.optNumericMemoType.TabIndex = 1
		Me.optNumericMemoType.Text = "Numeric Only"
		'
		'optAlphanumericMemoType
		'
		Me.optAlphanumericMemoType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.optAlphanumericMemoType.BackColor = System.Drawing.Color.White
		Me.optAlphanumericMemoType.Description = ""
		Me.optAlphanumericMemoType.Image = Nothing
		Me.optAlphanumericMemoType.ImageType = VistaRadioButton.ImageTypes.CheckShield
		Me.optAlphanumericMemoType.Location = New System.Drawing.Point(3, 3)
		Me.optAlphanumericMemoType.Name = "optAlphanumericMemoType"
		Me.optAlphanumericMemoType.Size = New System.Drawing.Size(586, 80)
		Me.optAlphanumericMemoType.TabIndex = 0
		Me.optAlphanumericMemoType.Text = "Alphanumeric"
		'
		'ButtonFunctionChooseMemoTypeOptions
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.Transparent
		Me.Controls.Add(Me.optNumericMemoType)
		Me.Controls.Add(Me.optAlphanumericMemoType)
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
		Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
		Me.Margin = New System.Windows.Forms.Padding(0)
		Me.Name = "ButtonFunctionChooseMemoTypeOptions"
		Me.Size = New System.Drawing.Size(592, 190)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents optNumericMemoType As VistaRadioButton
	Friend WithEvents optAlphanumericMemoType As VistaRadioButton

End Class
