<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ItemSelectCreateAction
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

	' NOTE: The following procedure is required by the Component Designer
	' It can be modified using the Component Designer.  Do not modify it
	' using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.cmdCreateNew = New TorreTo.Shell.CommandButton
		Me.cmdCopyItem = New TorreTo.Shell.CommandButton
		Me.cmdCopyNoAdvanced = New TorreTo.Shell.CommandButton
		Me.SuspendLayout()
		'
		'cmdCreateNew
		'
		Me.cmdCreateNew.BackColor = System.Drawing.Color.White
		Me.cmdCreateNew.ClickImage = Nothing
		Me.cmdCreateNew.Description = "Name and describe the item.<br>Set up all item settings."
		Me.cmdCreateNew.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.cmdCreateNew.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
		Me.cmdCreateNew.Image = Nothing
		Me.cmdCreateNew.Location = New System.Drawing.Point(3, 3)
		Me.cmdCreateNew.Name = "cmdCreateNew"
		Me.cmdCreateNew.Size = New System.Drawing.Size(431, 64)
		Me.cmdCreateNew.StretchToFit = True
		Me.cmdCreateNew.TabIndex = 0
		Me.cmdCreateNew.Text = "Create a blank item, I want to build it from scratch"
		'
		'cmdCopyItem
		'
		Me.cmdCopyItem.BackColor = System.Drawing.Color.White
		Me.cmdCopyItem.ClickImage = Nothing
		Me.cmdCopyItem.Description = "Select an existing item and create a copy.<br>Make necessary changes to the new i" & _
		"tem and save it."
		Me.cmdCopyItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.cmdCopyItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
		Me.cmdCopyItem.Image = Nothing
		Me.cmdCopyItem.Location = New System.Drawing.Point(3, 73)
		Me.cmdCopyItem.Name = "cmdCopyItem"
		Me.cmdCopyItem.Size = New System.Drawing.Size(431, 64)
		Me.cmdCopyItem.StretchToFit = True
		Me.cmdCopyItem.TabIndex = 1
		Me.cmdCopyItem.Text = "Copy from an existing item and let me modify all settings"
		'
		'cmdCopyNoAdvanced
		'
		Me.cmdCopyNoAdvanced.BackColor = System.Drawing.Color.White
		Me.cmdCopyNoAdvanced.ClickImage = Nothing
		Me.cmdCopyNoAdvanced.Description = "Select an existing item and create a copy. Make necessary changes to the new item" & _
		" and save it without advanced options.<br>This selection will not go through the ad" & _
		"vanced options screens."
		Me.cmdCopyNoAdvanced.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.cmdCopyNoAdvanced.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
		Me.cmdCopyNoAdvanced.Image = Nothing
		Me.cmdCopyNoAdvanced.Location = New System.Drawing.Point(3, 143)
		Me.cmdCopyNoAdvanced.Name = "cmdCopyNoAdvanced"
		Me.cmdCopyNoAdvanced.Size = New System.Drawing.Size(431, 64)
		Me.cmdCopyNoAdvanced.StretchToFit = True
		Me.cmdCopyNoAdvanced.TabIndex = 2
		Me.cmdCopyNoAdvanced.Text = "Copy from an existing item without modifying advanced options"
		Me.cmdCopyNoAdvanced.Visible = False
		'
		'ItemSelectCreateAction
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.Transparent
		Me.Controls.Add(Me.cmdCopyNoAdvanced)
		Me.Controls.Add(Me.cmdCopyItem)
		Me.Controls.Add(Me.cmdCreateNew)
		Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
		Me.Margin = New System.Windows.Forms.Padding(0)
		Me.Name = "ItemSelectCreateAction"
		Me.Size = New System.Drawing.Size(437, 216)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents cmdCreateNew As TorreTo.Shell.CommandButton
	Friend WithEvents cmdCopyItem As TorreTo.Shell.CommandButton
	Friend WithEvents cmdCopyNoAdvanced As TorreTo.Shell.CommandButton

End Class
