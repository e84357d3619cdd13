<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ButtonModifierChooseButtonModifierType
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
        Me.optCombo = New VistaRadioButton()
        Me.optMustSelect = New VistaRadioButton()
        Me.linkWhatShouldIDo = New System.Windows.Forms.LinkLabel()
        Me.optViewAdvancedTypes = New VistaRadioButton()
        Me.SuspendLayout()
        '
        'optCombo
        '
        Me.optCombo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optCombo.BackColor = System.Drawing.Color.White
        Me.optCombo.Description = ""
        Me.optCombo.Image = Nothing
        Me.optCombo.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optCombo.Location = New System.Drawing.Point(3, 175)
        Me.optCombo.Name = "optCombo"
        Me.optCombo.Size = New System.Drawing.Size(461, 80)
        Me.optCombo.TabIndex = 1
        Me.optCombo.Text = "These modifiers are set automatically when this item is selected"
        '
        'optMustSelect
        '
        Me.optMustSelect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optMustSelect.BackColor = System.Drawing.Color.White
        Me.optMustSelect.Description = ""
        Me.optMustSelect.Image = Nothing
        Me.optMustSelect.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optMustSelect.Location = New System.Drawing.Point(3, 3)
        Me.optMustSelect.Name = "optMustSelect"
        Me.optMustSelect.Size = New System.Drawing.Size(461, 80)
        Me.optMustSelect.TabIndex = 0
        Me.optMustSelect.Text = "Users are required to select one of these modifiers"
        '
        'linkWhatShouldIDo
        '
        Me.linkWhatShouldIDo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatShouldIDo.Location = New System.Drawing.Point(0, 280)
        Me.linkWhatShouldIDo.Name = "linkWhatShouldIDo"
        Me.linkWhatShouldIDo.Size = New System.Drawing.Size(467, 15)
        Me.linkWhatShouldIDo.TabIndex = 3
        Me.linkWhatShouldIDo.TabStop = True
        Me.linkWhatShouldIDo.Text = "What are modifier group behaviors?"
        Me.linkWhatShouldIDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optViewAdvancedTypes
        '
        Me.optViewAdvancedTypes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optViewAdvancedTypes.BackColor = System.Drawing.Color.White
        Me.optViewAdvancedTypes.Description = ""
        Me.optViewAdvancedTypes.Image = Nothing
        Me.optViewAdvancedTypes.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optViewAdvancedTypes.Location = New System.Drawing.Point(3, 89)
        Me.optViewAdvancedTypes.Name = "optViewAdvancedTypes"
        Me.optViewAdvancedTypes.Size = New System.Drawing.Size(461, 80)
        Me.optViewAdvancedTypes.TabIndex = 2
        Me.optViewAdvancedTypes.Text = "Users have the option to select one or more of these modifiers"
        '
        'ButtonModifierChooseButtonModifierType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optViewAdvancedTypes)
        Me.Controls.Add(Me.optCombo)
        Me.Controls.Add(Me.optMustSelect)
        Me.Controls.Add(Me.linkWhatShouldIDo)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonModifierChooseButtonModifierType"
        Me.Size = New System.Drawing.Size(467, 295)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optCombo As VistaRadioButton
    Friend WithEvents optMustSelect As VistaRadioButton
    Friend WithEvents linkWhatShouldIDo As System.Windows.Forms.LinkLabel
    Friend WithEvents optViewAdvancedTypes As VistaRadioButton

End Class
