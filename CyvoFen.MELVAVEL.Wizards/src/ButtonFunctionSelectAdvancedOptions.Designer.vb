<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonFunctionSelectAdvancedOptions
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'WizardPage overrides Dispose to clean up the component list.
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
        Me.grpGratuityAndServiceCharge = New System.Windows.Forms.GroupBox
        Me.ckIncludeInServiceCharger2 = New System.Windows.Forms.CheckBox
        Me.ckIncludeInGratuity = New System.Windows.Forms.CheckBox
        Me.ckIncludeInServiceCharger = New System.Windows.Forms.CheckBox
        Me.grpCoupons = New System.Windows.Forms.GroupBox
        Me.ckItemQualifiesForCoupons = New System.Windows.Forms.CheckBox
        Me.grpManager = New System.Windows.Forms.GroupBox
        Me.ckManagersOnlyButton = New System.Windows.Forms.CheckBox
        Me.lnkWhatDoTheseSettingsDo = New System.Windows.Forms.LinkLabel
        Me.lblPrintOptionsInfo = New System.Windows.Forms.Label
        Me.ckPrintOnCheck = New System.Windows.Forms.CheckBox
        Me.grpPrintOptions = New System.Windows.Forms.GroupBox
        Me.grpGratuityAndServiceCharge.SuspendLayout()
        Me.grpCoupons.SuspendLayout()
        Me.grpManager.SuspendLayout()
        Me.grpPrintOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGratuityAndServiceCharge
        '
        Me.grpGratuityAndServiceCharge.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGratuityAndServiceCharge.Controls.Add(Me.ckIncludeInServiceCharger2)
        Me.grpGratuityAndServiceCharge.Controls.Add(Me.ckIncludeInGratuity)
        Me.grpGratuityAndServiceCharge.Controls.Add(Me.ckIncludeInServiceCharger)
        Me.grpGratuityAndServiceCharge.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpGratuityAndServiceCharge.Location = New System.Drawing.Point(3, 0)
        Me.grpGratuityAndServiceCharge.Name = "grpGratuityAndServiceCharge"
        Me.grpGratuityAndServiceCharge.Size = New System.Drawing.Size(590, 115)
        Me.grpGratuityAndServiceCharge.TabIndex = 0
        Me.grpGratuityAndServiceCharge.TabStop = False
        Me.grpGratuityAndServiceCharge.Text = "Gratuity and service charge options"
        '
        'ckIncludeInServiceCharger2
        '
        Me.ckIncludeInServiceCharger2.AutoSize = True
        Me.ckIncludeInServiceCharger2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckIncludeInServiceCharger2.Location = New System.Drawing.Point(6, 49)
        Me.ckIncludeInServiceCharger2.Name = "ckIncludeInServiceCharger2"
        Me.ckIncludeInServiceCharger2.Size = New System.Drawing.Size(283, 19)
        Me.ckIncludeInServiceCharger2.TabIndex = 2
        Me.ckIncludeInServiceCharger2.Text = "Include this item in service charge  2 calculations"
        Me.ckIncludeInServiceCharger2.UseVisualStyleBackColor = True
        '
        'ckIncludeInGratuity
        '
        Me.ckIncludeInGratuity.AutoSize = True
        Me.ckIncludeInGratuity.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckIncludeInGratuity.Location = New System.Drawing.Point(6, 74)
        Me.ckIncludeInGratuity.Name = "ckIncludeInGratuity"
        Me.ckIncludeInGratuity.Size = New System.Drawing.Size(237, 19)
        Me.ckIncludeInGratuity.TabIndex = 1
        Me.ckIncludeInGratuity.Text = "Include this item in gratuity calculations"
        Me.ckIncludeInGratuity.UseVisualStyleBackColor = True
        '
        'ckIncludeInServiceCharger
        '
        Me.ckIncludeInServiceCharger.AutoSize = True
        Me.ckIncludeInServiceCharger.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckIncludeInServiceCharger.Location = New System.Drawing.Point(6, 24)
        Me.ckIncludeInServiceCharger.Name = "ckIncludeInServiceCharger"
        Me.ckIncludeInServiceCharger.Size = New System.Drawing.Size(271, 19)
        Me.ckIncludeInServiceCharger.TabIndex = 0
        Me.ckIncludeInServiceCharger.Text = "Include this item in service charge calculations"
        Me.ckIncludeInServiceCharger.UseVisualStyleBackColor = True
        '
        'grpCoupons
        '
        Me.grpCoupons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCoupons.Controls.Add(Me.ckItemQualifiesForCoupons)
        Me.grpCoupons.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpCoupons.Location = New System.Drawing.Point(3, 121)
        Me.grpCoupons.Name = "grpCoupons"
        Me.grpCoupons.Size = New System.Drawing.Size(590, 60)
        Me.grpCoupons.TabIndex = 1
        Me.grpCoupons.TabStop = False
        Me.grpCoupons.Text = "Coupons"
        '
        'ckItemQualifiesForCoupons
        '
        Me.ckItemQualifiesForCoupons.AutoSize = True
        Me.ckItemQualifiesForCoupons.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckItemQualifiesForCoupons.Location = New System.Drawing.Point(6, 24)
        Me.ckItemQualifiesForCoupons.Name = "ckItemQualifiesForCoupons"
        Me.ckItemQualifiesForCoupons.Size = New System.Drawing.Size(189, 19)
        Me.ckItemQualifiesForCoupons.TabIndex = 0
        Me.ckItemQualifiesForCoupons.Text = "This item qualifies for coupons"
        Me.ckItemQualifiesForCoupons.UseVisualStyleBackColor = True
        '
        'grpManager
        '
        Me.grpManager.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpManager.Controls.Add(Me.ckManagersOnlyButton)
        Me.grpManager.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpManager.Location = New System.Drawing.Point(3, 187)
        Me.grpManager.Name = "grpManager"
        Me.grpManager.Size = New System.Drawing.Size(590, 60)
        Me.grpManager.TabIndex = 2
        Me.grpManager.TabStop = False
        Me.grpManager.Text = "Manager"
        '
        'ckManagersOnlyButton
        '
        Me.ckManagersOnlyButton.AutoSize = True
        Me.ckManagersOnlyButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckManagersOnlyButton.Location = New System.Drawing.Point(6, 24)
        Me.ckManagersOnlyButton.Name = "ckManagersOnlyButton"
        Me.ckManagersOnlyButton.Size = New System.Drawing.Size(210, 19)
        Me.ckManagersOnlyButton.TabIndex = 0
        Me.ckManagersOnlyButton.Text = "Only managers can use this button"
        Me.ckManagersOnlyButton.UseVisualStyleBackColor = True
        '
        'lnkWhatDoTheseSettingsDo
        '
        Me.lnkWhatDoTheseSettingsDo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkWhatDoTheseSettingsDo.Location = New System.Drawing.Point(0, 359)
        Me.lnkWhatDoTheseSettingsDo.Name = "lnkWhatDoTheseSettingsDo"
        Me.lnkWhatDoTheseSettingsDo.Size = New System.Drawing.Size(596, 15)
        Me.lnkWhatDoTheseSettingsDo.TabIndex = 3
        Me.lnkWhatDoTheseSettingsDo.TabStop = True
        Me.lnkWhatDoTheseSettingsDo.Text = "More information"
        Me.lnkWhatDoTheseSettingsDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrintOptionsInfo
        '
        Me.lblPrintOptionsInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrintOptionsInfo.Location = New System.Drawing.Point(10, 45)
        Me.lblPrintOptionsInfo.Name = "lblPrintOptionsInfo"
        Me.lblPrintOptionsInfo.Size = New System.Drawing.Size(584, 25)
        Me.lblPrintOptionsInfo.TabIndex = 1
        Me.lblPrintOptionsInfo.Text = "If you disable this option, this modifier will not print on the guest check. It w" & _
            "ill continue to show on reports."
        '
        'ckPrintOnCheck
        '
        Me.ckPrintOnCheck.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckPrintOnCheck.Location = New System.Drawing.Point(6, 22)
        Me.ckPrintOnCheck.Name = "ckPrintOnCheck"
        Me.ckPrintOnCheck.Size = New System.Drawing.Size(578, 20)
        Me.ckPrintOnCheck.TabIndex = 0
        Me.ckPrintOnCheck.Text = "Print this modifier on the guest check (non-priced items only)"
        Me.ckPrintOnCheck.UseVisualStyleBackColor = True
        '
        'grpPrintOptions
        '
        Me.grpPrintOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPrintOptions.Controls.Add(Me.lblPrintOptionsInfo)
        Me.grpPrintOptions.Controls.Add(Me.ckPrintOnCheck)
        Me.grpPrintOptions.Location = New System.Drawing.Point(3, 259)
        Me.grpPrintOptions.Name = "grpPrintOptions"
        Me.grpPrintOptions.Size = New System.Drawing.Size(590, 85)
        Me.grpPrintOptions.TabIndex = 5
        Me.grpPrintOptions.TabStop = False
        Me.grpPrintOptions.Text = "Print Options"
        '
        'ButtonFunctionSelectAdvancedOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.grpPrintOptions)
        Me.Controls.Add(Me.lnkWhatDoTheseSettingsDo)
        Me.Controls.Add(Me.grpManager)
        Me.Controls.Add(Me.grpGratuityAndServiceCharge)
        Me.Controls.Add(Me.grpCoupons)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionSelectAdvancedOptions"
        Me.Size = New System.Drawing.Size(596, 374)
        Me.grpGratuityAndServiceCharge.ResumeLayout(False)
        Me.grpGratuityAndServiceCharge.PerformLayout()
        Me.grpCoupons.ResumeLayout(False)
        Me.grpCoupons.PerformLayout()
        Me.grpManager.ResumeLayout(False)
        Me.grpManager.PerformLayout()
        Me.grpPrintOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGratuityAndServiceCharge As System.Windows.Forms.GroupBox
    Friend WithEvents ckIncludeInGratuity As System.Windows.Forms.CheckBox
    Friend WithEvents ckIncludeInServiceCharger As System.Windows.Forms.CheckBox
    Friend WithEvents grpCoupons As System.Windows.Forms.GroupBox
    Friend WithEvents ckItemQualifiesForCoupons As System.Windows.Forms.CheckBox
    Friend WithEvents grpManager As System.Windows.Forms.GroupBox
    Friend WithEvents ckManagersOnlyButton As System.Windows.Forms.CheckBox
    Friend WithEvents lnkWhatDoTheseSettingsDo As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPrintOptionsInfo As System.Windows.Forms.Label
    Friend WithEvents ckPrintOnCheck As System.Windows.Forms.CheckBox
    Friend WithEvents grpPrintOptions As System.Windows.Forms.GroupBox
    Friend WithEvents ckIncludeInServiceCharger2 As System.Windows.Forms.CheckBox

End Class
