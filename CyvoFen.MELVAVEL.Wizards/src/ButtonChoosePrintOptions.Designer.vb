<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonChoosePrintOptions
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
        Me.optNoPrint = New VistaRadioButton
        Me.optYesPrint = New VistaRadioButton
        Me.SuspendLayout()
        '
        'optNoPrint
        '
        Me.optNoPrint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optNoPrint.BackColor = System.Drawing.Color.White
        Me.optNoPrint.Description = ""
        Me.optNoPrint.Image = Nothing
        Me.optNoPrint.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optNoPrint.Location = New System.Drawing.Point(3, 89)
        Me.optNoPrint.Name = "optNoPrint"
        Me.optNoPrint.Size = New System.Drawing.Size(586, 80)
        Me.optNoPrint.TabIndex = 1
        Me.optNoPrint.Text = "No"
        '
        'optYesPrint
        '
        Me.optYesPrint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optYesPrint.BackColor = System.Drawing.Color.White
        Me.optYesPrint.Description = ""
        Me.optYesPrint.Image = Nothing
        Me.optYesPrint.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optYesPrint.Location = New System.Drawing.Point(3, 3)
        Me.optYesPrint.Name = "optYesPrint"
        Me.optYesPrint.Size = New System.Drawing.Size(586, 80)
        Me.optYesPrint.TabIndex = 0
        Me.optYesPrint.Text = "Yes"
        '
        'ButtonChoosePrintOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optNoPrint)
        Me.Controls.Add(Me.optYesPrint)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonChoosePrintOptions"
        Me.Size = New System.Drawing.Size(592, 190)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optNoPrint As VistaRadioButton
    Friend WithEvents optYesPrint As VistaRadioButton

End Class
