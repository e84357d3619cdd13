<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonSelectPopupType
    Inherits TorreTo.Shell.Wizard.WizardPage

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
        Me.optModifyAll = New VistaRadioButton
        Me.optModifyNone = New VistaRadioButton
        Me.optModifyMays = New VistaRadioButton
        Me.SuspendLayout()
        '
        'optModifyAll
        '
        Me.optModifyAll.BackColor = System.Drawing.Color.White
        Me.optModifyAll.Description = ""
        Me.optModifyAll.Image = Nothing
        Me.optModifyAll.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optModifyAll.Location = New System.Drawing.Point(3, 3)
        Me.optModifyAll.Name = "optModifyAll"
        Me.optModifyAll.Size = New System.Drawing.Size(461, 80)
        Me.optModifyAll.TabIndex = 0
        Me.optModifyAll.Text = "All modifiers pop-up when the button is pressed"
        '
        'optModifyNone
        '
        Me.optModifyNone.BackColor = System.Drawing.Color.White
        Me.optModifyNone.Description = ""
        Me.optModifyNone.Image = Nothing
        Me.optModifyNone.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optModifyNone.Location = New System.Drawing.Point(3, 89)
        Me.optModifyNone.Name = "optModifyNone"
        Me.optModifyNone.Size = New System.Drawing.Size(461, 80)
        Me.optModifyNone.TabIndex = 1
        Me.optModifyNone.Text = "No modifiers pop-up when the button is pressed"
        '
        'optModifyMays
        '
        Me.optModifyMays.BackColor = System.Drawing.Color.White
        Me.optModifyMays.Description = ""
        Me.optModifyMays.Image = Nothing
        Me.optModifyMays.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optModifyMays.Location = New System.Drawing.Point(3, 175)
        Me.optModifyMays.Name = "optModifyMays"
        Me.optModifyMays.Size = New System.Drawing.Size(461, 80)
        Me.optModifyMays.TabIndex = 2
        Me.optModifyMays.Text = "Must select modifiers pop-up when the button is pressed"
        '
        'ButtonSelectPopupType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optModifyMays)
        Me.Controls.Add(Me.optModifyNone)
        Me.Controls.Add(Me.optModifyAll)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonSelectPopupType"
        Me.Size = New System.Drawing.Size(467, 280)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optModifyAll As VistaRadioButton
    Friend WithEvents optModifyNone As VistaRadioButton
    Friend WithEvents optModifyMays As VistaRadioButton

End Class
