Imports System.ComponentModel
<ToolboxItem(False), Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonFunctionSelectFunctionType
  Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

  'Form overrides dispose to clean up the component list.
  <DebuggerNonUserCode()> _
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
  <DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.cmdSelectFunction = New TorreTo.Shell.CommandButton
    Me.cmdSelectFunctionModifier = New TorreTo.Shell.CommandButton
    Me.SuspendLayout()
    '
    'cmdSelectFunction
    '
    Me.cmdSelectFunction.BackColor = System.Drawing.Color.White
    Me.cmdSelectFunction.ClickImage = Nothing
    Me.cmdSelectFunction.Description = "These buttons do not need to be attached to a sales item. Function buttons perfo" & _
        "rm <br>various POSitouch features, such as selling a gift card or alternating betwe" & _
        "en menus. "
    Me.cmdSelectFunction.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.cmdSelectFunction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
    Me.cmdSelectFunction.Image = Nothing
    Me.cmdSelectFunction.Location = New System.Drawing.Point(3, 3)
    Me.cmdSelectFunction.Name = "cmdSelectFunction"
    Me.cmdSelectFunction.Size = New System.Drawing.Size(489, 64)
    Me.cmdSelectFunction.StretchToFit = True
    Me.cmdSelectFunction.TabIndex = 1
    Me.cmdSelectFunction.Text = "Function button"
    '
    'cmdSelectFunctionModifier
    '
    Me.cmdSelectFunctionModifier.BackColor = System.Drawing.Color.White
    Me.cmdSelectFunctionModifier.ClickImage = Nothing
    Me.cmdSelectFunctionModifier.Description = "These buttons are used in conjunction with a sales item. Examples include buttons" & _
        " that <br>modify the price, quantity, or food usage of an item. Memo’s are also f" & _
        "unction modifiers."
    Me.cmdSelectFunctionModifier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.cmdSelectFunctionModifier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
    Me.cmdSelectFunctionModifier.Image = Nothing
    Me.cmdSelectFunctionModifier.Location = New System.Drawing.Point(3, 73)
    Me.cmdSelectFunctionModifier.Name = "cmdSelectFunctionModifier"
    Me.cmdSelectFunctionModifier.Size = New System.Drawing.Size(489, 64)
    Me.cmdSelectFunctionModifier.StretchToFit = True
    Me.cmdSelectFunctionModifier.TabIndex = 0
    Me.cmdSelectFunctionModifier.Text = "Function modifier"
    '
    'ButtonFunctionSelectFunctionType
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Transparent
    Me.Controls.Add(Me.cmdSelectFunction)
    Me.Controls.Add(Me.cmdSelectFunctionModifier)
    Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
    Me.Margin = New System.Windows.Forms.Padding(0)
    Me.Name = "ButtonFunctionSelectFunctionType"
    Me.Size = New System.Drawing.Size(495, 144)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents cmdSelectFunction As TorreTo.Shell.CommandButton
  Friend WithEvents cmdSelectFunctionModifier As TorreTo.Shell.CommandButton

End Class
