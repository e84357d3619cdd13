<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ConceptTurnOnOff
	Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

	'Wizard overrides dispose to clean up the component list.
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

	'Required by the Wizard Designer
	Private components As System.ComponentModel.IContainer

	' NOTE: The following procedure is required by the Wizard Designer
	' It can be modified using the Wizard Designer.  
	' Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.cmdTurnConceptOnOff = New TorreTo.Shell.CommandButton
		Me.SuspendLayout()
		'
		'cmdTurnConceptOnOff
		'
		Me.cmdTurnConceptOnOff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdTurnConceptOnOff.BackColor = System.Drawing.Color.White
		Me.cmdTurnConceptOnOff.ClickImage = Nothing
		Me.cmdTurnConceptOnOff.Description = "Set at Runtime"
		Me.cmdTurnConceptOnOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.cmdTurnConceptOnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
		Me.cmdTurnConceptOnOff.Image = Nothing
		Me.cmdTurnConceptOnOff.Location = New System.Drawing.Point(3, 3)
		Me.cmdTurnConceptOnOff.Name = "cmdTurnConceptOnOff"
		Me.cmdTurnConceptOnOff.Size = New System.Drawing.Size(234, 64)
		Me.cmdTurnConceptOnOff.StretchToFit = True
		Me.cmdTurnConceptOnOff.TabIndex = 0
		Me.cmdTurnConceptOnOff.Text = "SetAtRunTime"
		'
		'ConceptTurnOnOff
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.Transparent
		Me.Controls.Add(Me.cmdTurnConceptOnOff)
		Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
		Me.Margin = New System.Windows.Forms.Padding(0)
		Me.Name = "ConceptTurnOnOff"
		Me.Size = New System.Drawing.Size(240, 76)
		Me.ResumeLayout(False)

	End Sub

	' Wizard requires the wizard designer
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponent()
	End Sub

	Friend WithEvents cmdTurnConceptOnOff As TorreTo.Shell.CommandButton

End Class
