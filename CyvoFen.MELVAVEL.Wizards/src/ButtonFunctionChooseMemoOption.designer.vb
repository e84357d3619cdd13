<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonFunctionChooseMemoOption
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
		Me.optMemo = New VistaRadioButton()
		Me.optMemoInCheck = New VistaRadioButton()
		Me.SuspendLayout()
		'
		'optMemo
		'
		Me.optMemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.optMemo.BackColor = System.Drawing.Color.White
		Me.optMemo.Description = ""
		Me.optMemo.Image = Nothing
		Me.optMemo.ImageType = VistaRadioButton.ImageTypes.CheckShield
		Me.optMemo.Location = New System.Drawing.Point(3, 89)
		Me.optMemo.Name = "optMemo"
		Me.optMemo.Size = New System.Drawing.Size(461, 80)
		Me.optMemo.TabIndex = 1
		Me.optMemo.Text = "No"
		'
		'optMemoInCheck
		'
		Me.optMemoInCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.optMemoInCheck.BackColor = System.Drawing.Color.White
		Me.optMemoInCheck.Description = ""
		Me.optMemoInCheck.Image = Nothing
		Me.optMemoInCheck.ImageType = VistaRadioButton.ImageTypes.CheckShield
		Me.optMemoInCheck.Location = New System.Drawing.Point(3, 3)
		Me.optMemoInCheck.Name = "optMemoInCheck"
		Me.optMemoInCheck.Size = New System.Drawing.Size(461, 80)
		Me.optMemoInCheck.TabIndex = 0
		Me.optMemoInCheck.Text = "Yes"
		'
		'ButtonFunctionChooseMemoOption
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.Transparent
		Me.Controls.Add(Me.optMemo)
		Me.Controls.Add(Me.optMemoInCheck)
		Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
		Me.Margin = New System.Windows.Forms.Padding(0)
		Me.Name = "ButtonFunctionChooseMemoOption"
		Me.Size = New System.Drawing.Size(467, 190)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents optMemo As VistaRadioButton
	Friend WithEvents optMemoInCheck As VistaRadioButton

End Class
