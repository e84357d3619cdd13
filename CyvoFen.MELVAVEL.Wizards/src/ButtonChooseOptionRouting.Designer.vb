Imports DevComponents.DotNetBar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonChooseOptionRouting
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
        Me.optRouteAdditionalPrep = New VistaRadioButton
        Me.optRouteOwnPrep = New VistaRadioButton
        Me.optRouteMainItem = New VistaRadioButton
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'optRouteAdditionalPrep
        '
        Me.optRouteAdditionalPrep.BackColor = System.Drawing.Color.White
        Me.optRouteAdditionalPrep.Description = ""
        Me.optRouteAdditionalPrep.Image = Nothing
        Me.optRouteAdditionalPrep.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optRouteAdditionalPrep.Location = New System.Drawing.Point(3, 175)
        Me.optRouteAdditionalPrep.Name = "optRouteAdditionalPrep"
        Me.optRouteAdditionalPrep.Size = New System.Drawing.Size(461, 80)
        Me.optRouteAdditionalPrep.TabIndex = 2
        Me.optRouteAdditionalPrep.Text = "Follow the sales item and use a different prep category"
        '
        'optRouteOwnPrep
        '
        Me.optRouteOwnPrep.BackColor = System.Drawing.Color.White
        Me.optRouteOwnPrep.Description = ""
        Me.optRouteOwnPrep.Image = Nothing
        Me.optRouteOwnPrep.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optRouteOwnPrep.Location = New System.Drawing.Point(3, 89)
        Me.optRouteOwnPrep.Name = "optRouteOwnPrep"
        Me.optRouteOwnPrep.Size = New System.Drawing.Size(461, 80)
        Me.optRouteOwnPrep.TabIndex = 1
        Me.optRouteOwnPrep.Text = "Use a different prep category"
        '
        'optRouteMainItem
        '
        Me.optRouteMainItem.BackColor = System.Drawing.Color.White
        Me.optRouteMainItem.Description = ""
        Me.optRouteMainItem.Image = Nothing
        Me.optRouteMainItem.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optRouteMainItem.Location = New System.Drawing.Point(3, 3)
        Me.optRouteMainItem.Name = "optRouteMainItem"
        Me.optRouteMainItem.Size = New System.Drawing.Size(461, 80)
        Me.optRouteMainItem.TabIndex = 0
        Me.optRouteMainItem.Text = "Follow the prep category of the sales item"
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 306)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(467, 15)
        Me.lnkHelp.TabIndex = 3
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "What is a prep category?"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonChooseOptionRouting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optRouteAdditionalPrep)
        Me.Controls.Add(Me.optRouteOwnPrep)
        Me.Controls.Add(Me.optRouteMainItem)
        Me.Controls.Add(Me.lnkHelp)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonChooseOptionRouting"
        Me.Size = New System.Drawing.Size(467, 321)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optRouteAdditionalPrep As VistaRadioButton
    Friend WithEvents optRouteOwnPrep As VistaRadioButton
    Friend WithEvents optRouteMainItem As VistaRadioButton
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel

End Class
