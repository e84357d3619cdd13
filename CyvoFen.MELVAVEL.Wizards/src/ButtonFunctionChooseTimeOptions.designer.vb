<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ButtonFunctionChooseTimeOptions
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
        Me.optVDUExpedite = New VistaRadioButton()
        Me.optDelayedSend = New VistaRadioButton()
        Me.SuspendLayout()
        '
        'optVDUExpedite
        '
        Me.optVDUExpedite.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optVDUExpedite.BackColor = System.Drawing.Color.White
        Me.optVDUExpedite.Description = ""
        Me.optVDUExpedite.Image = Nothing
        Me.optVDUExpedite.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optVDUExpedite.Location = New System.Drawing.Point(3, 89)
        Me.optVDUExpedite.Name = "optVDUExpedite"
        Me.optVDUExpedite.Size = New System.Drawing.Size(461, 80)
        Me.optVDUExpedite.TabIndex = 1
        Me.optVDUExpedite.Text = "Send"
        '
        'optDelayedSend
        '
        Me.optDelayedSend.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optDelayedSend.BackColor = System.Drawing.Color.White
        Me.optDelayedSend.Description = ""
        Me.optDelayedSend.Image = Nothing
        Me.optDelayedSend.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optDelayedSend.Location = New System.Drawing.Point(3, 3)
        Me.optDelayedSend.Name = "optDelayedSend"
        Me.optDelayedSend.Size = New System.Drawing.Size(461, 80)
        Me.optDelayedSend.TabIndex = 0
        Me.optDelayedSend.Text = "Delay"
        '
        'ButtonFunctionChooseTimeOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optVDUExpedite)
        Me.Controls.Add(Me.optDelayedSend)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionChooseTimeOptions"
        Me.Size = New System.Drawing.Size(467, 190)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optVDUExpedite As VistaRadioButton
    Friend WithEvents optDelayedSend As VistaRadioButton

End Class
