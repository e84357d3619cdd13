Imports TorreTo.Shell
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonSelectAdvancedAdditionalModifierOptions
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
        Me.grpPrintOptions = New System.Windows.Forms.GroupBox
        Me.lblPrintOptionsInfo = New System.Windows.Forms.Label
        Me.ckPrintOnCheck = New System.Windows.Forms.CheckBox
        Me.grpPriceTabOptions = New System.Windows.Forms.GroupBox
        Me.lblPriceTabInfo = New System.Windows.Forms.Label
        Me.ckUsePriceTab = New System.Windows.Forms.CheckBox
        Me.grpMiscOptions = New System.Windows.Forms.GroupBox
        Me.lblOptionSetInfo = New System.Windows.Forms.Label
        Me.ckOptionSet = New System.Windows.Forms.CheckBox
        Me.ckCouponQualify = New System.Windows.Forms.CheckBox
        Me.ckRequiresSeatNumber = New System.Windows.Forms.CheckBox
        Me.grpPrintOptions.SuspendLayout()
        Me.grpPriceTabOptions.SuspendLayout()
        Me.grpMiscOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpPrintOptions
        '
        Me.grpPrintOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPrintOptions.Controls.Add(Me.lblPrintOptionsInfo)
        Me.grpPrintOptions.Controls.Add(Me.ckPrintOnCheck)
        Me.grpPrintOptions.Location = New System.Drawing.Point(0, 0)
        Me.grpPrintOptions.Name = "grpPrintOptions"
        Me.grpPrintOptions.Size = New System.Drawing.Size(634, 74)
        Me.grpPrintOptions.TabIndex = 0
        Me.grpPrintOptions.TabStop = False
        Me.grpPrintOptions.Text = "Print Options"
        '
        'lblPrintOptionsInfo
        '
        Me.lblPrintOptionsInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrintOptionsInfo.Location = New System.Drawing.Point(28, 45)
        Me.lblPrintOptionsInfo.Name = "lblPrintOptionsInfo"
        Me.lblPrintOptionsInfo.Size = New System.Drawing.Size(600, 15)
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
        Me.ckPrintOnCheck.Size = New System.Drawing.Size(622, 20)
        Me.ckPrintOnCheck.TabIndex = 0
        Me.ckPrintOnCheck.Text = "Print this modifier on the guest check (non-priced items only)"
        Me.ckPrintOnCheck.UseVisualStyleBackColor = True
        '
        'grpPriceTabOptions
        '
        Me.grpPriceTabOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPriceTabOptions.Controls.Add(Me.lblPriceTabInfo)
        Me.grpPriceTabOptions.Controls.Add(Me.ckUsePriceTab)
        Me.grpPriceTabOptions.Location = New System.Drawing.Point(0, 80)
        Me.grpPriceTabOptions.Name = "grpPriceTabOptions"
        Me.grpPriceTabOptions.Size = New System.Drawing.Size(634, 74)
        Me.grpPriceTabOptions.TabIndex = 1
        Me.grpPriceTabOptions.TabStop = False
        Me.grpPriceTabOptions.Text = "Price tab options"
        '
        'lblPriceTabInfo
        '
        Me.lblPriceTabInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPriceTabInfo.Location = New System.Drawing.Point(28, 45)
        Me.lblPriceTabInfo.Name = "lblPriceTabInfo"
        Me.lblPriceTabInfo.Size = New System.Drawing.Size(600, 15)
        Me.lblPriceTabInfo.TabIndex = 1
        Me.lblPriceTabInfo.Text = "This is an advanced POSitouch feature. Consult your POSitouch manual or represena" & _
            "tive for more information."
        '
        'ckUsePriceTab
        '
        Me.ckUsePriceTab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckUsePriceTab.Location = New System.Drawing.Point(6, 22)
        Me.ckUsePriceTab.Name = "ckUsePriceTab"
        Me.ckUsePriceTab.Size = New System.Drawing.Size(622, 20)
        Me.ckUsePriceTab.TabIndex = 0
        Me.ckUsePriceTab.Text = "This item uses a price table file (pricetab.dat)"
        Me.ckUsePriceTab.UseVisualStyleBackColor = True
        '
        'grpMiscOptions
        '
        Me.grpMiscOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMiscOptions.Controls.Add(Me.ckRequiresSeatNumber)
        Me.grpMiscOptions.Controls.Add(Me.lblOptionSetInfo)
        Me.grpMiscOptions.Controls.Add(Me.ckOptionSet)
        Me.grpMiscOptions.Controls.Add(Me.ckCouponQualify)
        Me.grpMiscOptions.Location = New System.Drawing.Point(0, 160)
        Me.grpMiscOptions.Name = "grpMiscOptions"
        Me.grpMiscOptions.Size = New System.Drawing.Size(634, 128)
        Me.grpMiscOptions.TabIndex = 2
        Me.grpMiscOptions.TabStop = False
        Me.grpMiscOptions.Text = "Misc options"
        '
        'lblOptionSetInfo
        '
        Me.lblOptionSetInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOptionSetInfo.Location = New System.Drawing.Point(28, 96)
        Me.lblOptionSetInfo.Name = "lblOptionSetInfo"
        Me.lblOptionSetInfo.Size = New System.Drawing.Size(600, 15)
        Me.lblOptionSetInfo.TabIndex = 3
        Me.lblOptionSetInfo.Text = "This is an advanced POSitouch feature. Consult your POSitouch manual or represena" & _
            "tive for more information."
        '
        'ckOptionSet
        '
        Me.ckOptionSet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckOptionSet.Location = New System.Drawing.Point(6, 73)
        Me.ckOptionSet.Name = "ckOptionSet"
        Me.ckOptionSet.Size = New System.Drawing.Size(622, 20)
        Me.ckOptionSet.TabIndex = 2
        Me.ckOptionSet.Text = "This item is an option set"
        Me.ckOptionSet.UseVisualStyleBackColor = True
        '
        'ckCouponQualify
        '
        Me.ckCouponQualify.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckCouponQualify.Location = New System.Drawing.Point(6, 47)
        Me.ckCouponQualify.Name = "ckCouponQualify"
        Me.ckCouponQualify.Size = New System.Drawing.Size(622, 20)
        Me.ckCouponQualify.TabIndex = 1
        Me.ckCouponQualify.Text = "This item qualifies for coupons"
        Me.ckCouponQualify.UseVisualStyleBackColor = True
        '
        'ckRequiresSeatNumber
        '
        Me.ckRequiresSeatNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckRequiresSeatNumber.Location = New System.Drawing.Point(6, 22)
        Me.ckRequiresSeatNumber.Name = "ckRequiresSeatNumber"
        Me.ckRequiresSeatNumber.Size = New System.Drawing.Size(622, 19)
        Me.ckRequiresSeatNumber.TabIndex = 0
        Me.ckRequiresSeatNumber.Text = "A seat number is required to order this item"
        Me.ckRequiresSeatNumber.UseVisualStyleBackColor = True
        '
        'ButtonSelectAdvancedAdditionalModifierOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.grpMiscOptions)
        Me.Controls.Add(Me.grpPriceTabOptions)
        Me.Controls.Add(Me.grpPrintOptions)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonSelectAdvancedAdditionalModifierOptions"
        Me.Size = New System.Drawing.Size(637, 297)
        Me.grpPrintOptions.ResumeLayout(False)
        Me.grpPriceTabOptions.ResumeLayout(False)
        Me.grpMiscOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpPrintOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lblPrintOptionsInfo As System.Windows.Forms.Label
    Friend WithEvents ckPrintOnCheck As System.Windows.Forms.CheckBox
    Friend WithEvents grpPriceTabOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lblPriceTabInfo As System.Windows.Forms.Label
    Friend WithEvents ckUsePriceTab As System.Windows.Forms.CheckBox
    Friend WithEvents grpMiscOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lblOptionSetInfo As System.Windows.Forms.Label
    Friend WithEvents ckOptionSet As System.Windows.Forms.CheckBox
    Friend WithEvents ckCouponQualify As System.Windows.Forms.CheckBox
    Friend WithEvents ckRequiresSeatNumber As System.Windows.Forms.CheckBox

End Class
