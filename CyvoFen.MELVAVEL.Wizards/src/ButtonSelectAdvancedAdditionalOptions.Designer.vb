<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonSelectAdvancedAdditionalOptions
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
        Me.grpAdditionalOptions = New System.Windows.Forms.GroupBox()
        Me.ckMixModGroups = New System.Windows.Forms.CheckBox()
        Me.ckHasSpecialTaxes = New System.Windows.Forms.CheckBox()
        Me.ckRequiresManager = New System.Windows.Forms.CheckBox()
        Me.ckHasReorder = New System.Windows.Forms.CheckBox()
        Me.ckExcludeCoupons = New System.Windows.Forms.CheckBox()
        Me.ckRequiresSeatNumber = New System.Windows.Forms.CheckBox()
        Me.lnkWhatDoTheseSettingsDo = New System.Windows.Forms.LinkLabel()
        Me.grpPrintOptions = New System.Windows.Forms.GroupBox()
        Me.ckPrintScaleLabel = New System.Windows.Forms.CheckBox()
        Me.ckPrintZeroDollars = New System.Windows.Forms.CheckBox()
        Me.grpAdditionalOptions.SuspendLayout()
        Me.grpPrintOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpAdditionalOptions
        '
        Me.grpAdditionalOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAdditionalOptions.Controls.Add(Me.ckMixModGroups)
        Me.grpAdditionalOptions.Controls.Add(Me.ckHasSpecialTaxes)
        Me.grpAdditionalOptions.Controls.Add(Me.ckRequiresManager)
        Me.grpAdditionalOptions.Controls.Add(Me.ckHasReorder)
        Me.grpAdditionalOptions.Controls.Add(Me.ckExcludeCoupons)
        Me.grpAdditionalOptions.Controls.Add(Me.ckRequiresSeatNumber)
        Me.grpAdditionalOptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpAdditionalOptions.Location = New System.Drawing.Point(0, 90)
        Me.grpAdditionalOptions.Name = "grpAdditionalOptions"
        Me.grpAdditionalOptions.Size = New System.Drawing.Size(447, 181)
        Me.grpAdditionalOptions.TabIndex = 1
        Me.grpAdditionalOptions.TabStop = False
        Me.grpAdditionalOptions.Text = " Miscellaneous Options"
        '
        'ckMixModGroups
        '
        Me.ckMixModGroups.AutoSize = True
        Me.ckMixModGroups.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckMixModGroups.Location = New System.Drawing.Point(6, 148)
        Me.ckMixModGroups.Name = "ckMixModGroups"
        Me.ckMixModGroups.Size = New System.Drawing.Size(214, 19)
        Me.ckMixModGroups.TabIndex = 5
        Me.ckMixModGroups.Text = "Allow Mix Mod Groups for this item"
        Me.ckMixModGroups.UseVisualStyleBackColor = True
        '
        'ckHasSpecialTaxes
        '
        Me.ckHasSpecialTaxes.AutoSize = True
        Me.ckHasSpecialTaxes.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckHasSpecialTaxes.Location = New System.Drawing.Point(6, 123)
        Me.ckHasSpecialTaxes.Name = "ckHasSpecialTaxes"
        Me.ckHasSpecialTaxes.Size = New System.Drawing.Size(188, 19)
        Me.ckHasSpecialTaxes.TabIndex = 4
        Me.ckHasSpecialTaxes.Text = "Apply special taxes to this item"
        Me.ckHasSpecialTaxes.UseVisualStyleBackColor = True
        '
        'ckRequiresManager
        '
        Me.ckRequiresManager.AutoSize = True
        Me.ckRequiresManager.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckRequiresManager.Location = New System.Drawing.Point(6, 98)
        Me.ckRequiresManager.Name = "ckRequiresManager"
        Me.ckRequiresManager.Size = New System.Drawing.Size(326, 19)
        Me.ckRequiresManager.TabIndex = 3
        Me.ckRequiresManager.Text = "Show this button to users with ""manager items"" privilege"
        Me.ckRequiresManager.UseVisualStyleBackColor = True
        '
        'ckHasReorder
        '
        Me.ckHasReorder.AutoSize = True
        Me.ckHasReorder.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckHasReorder.Location = New System.Drawing.Point(6, 74)
        Me.ckHasReorder.Name = "ckHasReorder"
        Me.ckHasReorder.Size = New System.Drawing.Size(377, 19)
        Me.ckHasReorder.TabIndex = 2
        Me.ckHasReorder.Text = "This button will be used for a title only, and will not order anything"
        Me.ckHasReorder.UseVisualStyleBackColor = True
        '
        'ckExcludeCoupons
        '
        Me.ckExcludeCoupons.AutoSize = True
        Me.ckExcludeCoupons.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckExcludeCoupons.Location = New System.Drawing.Point(6, 49)
        Me.ckExcludeCoupons.Name = "ckExcludeCoupons"
        Me.ckExcludeCoupons.Size = New System.Drawing.Size(189, 19)
        Me.ckExcludeCoupons.TabIndex = 1
        Me.ckExcludeCoupons.Text = "This item qualifies for coupons"
        Me.ckExcludeCoupons.UseVisualStyleBackColor = True
        '
        'ckRequiresSeatNumber
        '
        Me.ckRequiresSeatNumber.AutoSize = True
        Me.ckRequiresSeatNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckRequiresSeatNumber.Location = New System.Drawing.Point(6, 24)
        Me.ckRequiresSeatNumber.Name = "ckRequiresSeatNumber"
        Me.ckRequiresSeatNumber.Size = New System.Drawing.Size(255, 19)
        Me.ckRequiresSeatNumber.TabIndex = 0
        Me.ckRequiresSeatNumber.Text = "A seat number is required to order this item"
        Me.ckRequiresSeatNumber.UseVisualStyleBackColor = True
        '
        'lnkWhatDoTheseSettingsDo
        '
        Me.lnkWhatDoTheseSettingsDo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkWhatDoTheseSettingsDo.Location = New System.Drawing.Point(0, 274)
        Me.lnkWhatDoTheseSettingsDo.Name = "lnkWhatDoTheseSettingsDo"
        Me.lnkWhatDoTheseSettingsDo.Size = New System.Drawing.Size(453, 15)
        Me.lnkWhatDoTheseSettingsDo.TabIndex = 2
        Me.lnkWhatDoTheseSettingsDo.TabStop = True
        Me.lnkWhatDoTheseSettingsDo.Text = "More information"
        Me.lnkWhatDoTheseSettingsDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpPrintOptions
        '
        Me.grpPrintOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPrintOptions.Controls.Add(Me.ckPrintScaleLabel)
        Me.grpPrintOptions.Controls.Add(Me.ckPrintZeroDollars)
        Me.grpPrintOptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpPrintOptions.Location = New System.Drawing.Point(0, 0)
        Me.grpPrintOptions.Name = "grpPrintOptions"
        Me.grpPrintOptions.Size = New System.Drawing.Size(447, 75)
        Me.grpPrintOptions.TabIndex = 0
        Me.grpPrintOptions.TabStop = False
        Me.grpPrintOptions.Text = "Print Options"
        '
        'ckPrintScaleLabel
        '
        Me.ckPrintScaleLabel.AutoSize = True
        Me.ckPrintScaleLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPrintScaleLabel.Location = New System.Drawing.Point(6, 49)
        Me.ckPrintScaleLabel.Name = "ckPrintScaleLabel"
        Me.ckPrintScaleLabel.Size = New System.Drawing.Size(262, 19)
        Me.ckPrintScaleLabel.TabIndex = 1
        Me.ckPrintScaleLabel.Text = "Print scale label (used for weight scale items)"
        Me.ckPrintScaleLabel.UseVisualStyleBackColor = True
        '
        'ckPrintZeroDollars
        '
        Me.ckPrintZeroDollars.AutoSize = True
        Me.ckPrintZeroDollars.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPrintZeroDollars.Location = New System.Drawing.Point(6, 24)
        Me.ckPrintZeroDollars.Name = "ckPrintZeroDollars"
        Me.ckPrintZeroDollars.Size = New System.Drawing.Size(407, 19)
        Me.ckPrintZeroDollars.TabIndex = 0
        Me.ckPrintZeroDollars.Text = "Print zero dollar item on the guest check (disable to exclude from check)"
        Me.ckPrintZeroDollars.UseVisualStyleBackColor = True
        '
        'ButtonSelectAdvancedAdditionalOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.grpPrintOptions)
        Me.Controls.Add(Me.lnkWhatDoTheseSettingsDo)
        Me.Controls.Add(Me.grpAdditionalOptions)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonSelectAdvancedAdditionalOptions"
        Me.Size = New System.Drawing.Size(453, 289)
        Me.grpAdditionalOptions.ResumeLayout(False)
        Me.grpAdditionalOptions.PerformLayout()
        Me.grpPrintOptions.ResumeLayout(False)
        Me.grpPrintOptions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpAdditionalOptions As System.Windows.Forms.GroupBox
    Friend WithEvents ckHasSpecialTaxes As System.Windows.Forms.CheckBox
    Friend WithEvents ckRequiresManager As System.Windows.Forms.CheckBox
    Friend WithEvents ckHasReorder As System.Windows.Forms.CheckBox
    Friend WithEvents ckExcludeCoupons As System.Windows.Forms.CheckBox
    Friend WithEvents ckRequiresSeatNumber As System.Windows.Forms.CheckBox
    Friend WithEvents lnkWhatDoTheseSettingsDo As System.Windows.Forms.LinkLabel
    Friend WithEvents grpPrintOptions As System.Windows.Forms.GroupBox
    Friend WithEvents ckPrintScaleLabel As System.Windows.Forms.CheckBox
    Friend WithEvents ckPrintZeroDollars As System.Windows.Forms.CheckBox
    Friend WithEvents ckMixModGroups As System.Windows.Forms.CheckBox

End Class
