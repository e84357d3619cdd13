<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), _
 System.ComponentModel.ToolboxItem(False)> _
Partial Class ConceptSelectModifyAction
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
        Me.cmdTurnConceptOnOff = New TorreTo.Shell.CommandButton()
        Me.cmdChangeSettings = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdTurnConceptOnOff
        '
        Me.cmdTurnConceptOnOff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTurnConceptOnOff.BackColor = System.Drawing.Color.White
        Me.cmdTurnConceptOnOff.ClickImage = Nothing
        Me.cmdTurnConceptOnOff.Description = "set at runtime."
        Me.cmdTurnConceptOnOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdTurnConceptOnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdTurnConceptOnOff.Image = Nothing
        Me.cmdTurnConceptOnOff.Location = New System.Drawing.Point(3, 73)
        Me.cmdTurnConceptOnOff.Name = "cmdTurnConceptOnOff"
        Me.cmdTurnConceptOnOff.Size = New System.Drawing.Size(400, 64)
        Me.cmdTurnConceptOnOff.StretchToFit = True
        Me.cmdTurnConceptOnOff.TabIndex = 1
        Me.cmdTurnConceptOnOff.Text = "set at runtime."
        '
        'cmdChangeSettings
        '
        Me.cmdChangeSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChangeSettings.BackColor = System.Drawing.Color.White
        Me.cmdChangeSettings.ClickImage = Nothing
        Me.cmdChangeSettings.Description = "Settings include major and minor categories, price levels, cost centers, <br>defa" & _
            "ult button colors, and inventory breakpoint. "
        Me.cmdChangeSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangeSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangeSettings.Image = Nothing
        Me.cmdChangeSettings.Location = New System.Drawing.Point(3, 3)
        Me.cmdChangeSettings.Name = "cmdChangeSettings"
        Me.cmdChangeSettings.Size = New System.Drawing.Size(400, 64)
        Me.cmdChangeSettings.StretchToFit = True
        Me.cmdChangeSettings.TabIndex = 0
        Me.cmdChangeSettings.Text = "Change the restaurant concept settings"
        '
        'ConceptSelectModifyAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdChangeSettings)
        Me.Controls.Add(Me.cmdTurnConceptOnOff)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConceptSelectModifyAction"
        Me.Size = New System.Drawing.Size(406, 150)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdTurnConceptOnOff As TorreTo.Shell.CommandButton
    Friend WithEvents cmdChangeSettings As TorreTo.Shell.CommandButton

End Class
