<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonFunctionChooseMemoValidationOptions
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

    Friend WithEvents optNoMemoValidation As VistaRadioButton
    Friend WithEvents optYesMemoValidation As VistaRadioButton


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.optNoMemoValidation = New VistaRadioButton()
        Me.optYesMemoValidation = New VistaRadioButton()
        Me.SuspendLayout()
        '
        'optNoMemoValidation
        '
        Me.optNoMemoValidation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optNoMemoValidation.BackColor = System.Drawing.Color.White
        Me.optNoMemoValidation.Description = ""
        Me.optNoMemoValidation.Image = Nothing
        Me.optNoMemoValidation.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optNoMemoValidation.Location = New System.Drawing.Point(3, 89)
        Me.optNoMemoValidation.Name = "optNoMemoValidation"
        Me.optNoMemoValidation.Size = New System.Drawing.Size(586, 80)
        Me.optNoMemoValidation.TabIndex = 1
        Me.optNoMemoValidation.Text = "No"
        '
        'optYesMemoValidation
        '
        Me.optYesMemoValidation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optYesMemoValidation.BackColor = System.Drawing.Color.White
        Me.optYesMemoValidation.Description = ""
        Me.optYesMemoValidation.Image = Nothing
        Me.optYesMemoValidation.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optYesMemoValidation.Location = New System.Drawing.Point(3, 3)
        Me.optYesMemoValidation.Name = "optYesMemoValidation"
        Me.optYesMemoValidation.Size = New System.Drawing.Size(586, 80)
        Me.optYesMemoValidation.TabIndex = 0
        Me.optYesMemoValidation.Text = "Yes"
        '
        'ButtonFunctionChooseMemoValidationOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optNoMemoValidation)
        Me.Controls.Add(Me.optYesMemoValidation)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionChooseMemoValidationOptions"
        Me.Size = New System.Drawing.Size(592, 185)
        Me.ResumeLayout(False)

    End Sub

End Class
