<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonFunctionChooseOrdering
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

    Friend WithEvents optNoOrdering As VistaRadioButton
    Friend WithEvents optYesOrdering As VistaRadioButton


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.optNoOrdering = New VistaRadioButton()
        Me.optYesOrdering = New VistaRadioButton()
        Me.SuspendLayout()
        '
        'optNoOrdering
        '
        Me.optNoOrdering.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optNoOrdering.BackColor = System.Drawing.Color.White
        Me.optNoOrdering.Description = ""
        Me.optNoOrdering.Image = Nothing
        Me.optNoOrdering.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optNoOrdering.Location = New System.Drawing.Point(3, 89)
        Me.optNoOrdering.Name = "optNoOrdering"
        Me.optNoOrdering.Size = New System.Drawing.Size(461, 80)
        Me.optNoOrdering.TabIndex = 1
        Me.optNoOrdering.Text = "No"
        '
        'optYesOrdering
        '
        Me.optYesOrdering.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optYesOrdering.BackColor = System.Drawing.Color.White
        Me.optYesOrdering.Description = ""
        Me.optYesOrdering.Image = Nothing
        Me.optYesOrdering.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optYesOrdering.Location = New System.Drawing.Point(3, 3)
        Me.optYesOrdering.Name = "optYesOrdering"
        Me.optYesOrdering.Size = New System.Drawing.Size(461, 80)
        Me.optYesOrdering.TabIndex = 0
        Me.optYesOrdering.Text = "Yes"
        '
        'ButtonFunctionChooseOrdering
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optNoOrdering)
        Me.Controls.Add(Me.optYesOrdering)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionChooseOrdering"
        Me.Size = New System.Drawing.Size(467, 190)
        Me.ResumeLayout(False)

    End Sub

End Class
