<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class MultiRecChangeButtonAdvanceOption3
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
        Me.lblSetItemBarcodeOrPLUNumber = New System.Windows.Forms.Label
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.enableRequiresManager = New System.Windows.Forms.CheckBox
        Me.grpRequiresManager = New System.Windows.Forms.GroupBox
        Me.ckRequiresManager = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.enableHasSpecialTaxes = New System.Windows.Forms.CheckBox
        Me.grpHasSpecialTaxes = New System.Windows.Forms.GroupBox
        Me.ckHasSpecialTaxes = New System.Windows.Forms.CheckBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.enableMixModGroups = New System.Windows.Forms.CheckBox
        Me.grpMixModGroups = New System.Windows.Forms.GroupBox
        Me.ckMixModGroups = New System.Windows.Forms.CheckBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.grpRequiresManager.SuspendLayout()
        Me.grpHasSpecialTaxes.SuspendLayout()
        Me.grpMixModGroups.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSetItemBarcodeOrPLUNumber
        '
        Me.lblSetItemBarcodeOrPLUNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSetItemBarcodeOrPLUNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetItemBarcodeOrPLUNumber.Location = New System.Drawing.Point(7, 8)
        Me.lblSetItemBarcodeOrPLUNumber.Name = "lblSetItemBarcodeOrPLUNumber"
        Me.lblSetItemBarcodeOrPLUNumber.Size = New System.Drawing.Size(103, 20)
        Me.lblSetItemBarcodeOrPLUNumber.TabIndex = 2
        Me.lblSetItemBarcodeOrPLUNumber.Text = "Apply"
        Me.lblSetItemBarcodeOrPLUNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(47, 208)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(470, 29)
        Me.lblErrorMessage.TabIndex = 19
        Me.lblErrorMessage.Visible = False
        '
        'enableRequiresManager
        '
        Me.enableRequiresManager.AutoSize = True
        Me.enableRequiresManager.Location = New System.Drawing.Point(23, 54)
        Me.enableRequiresManager.Name = "enableRequiresManager"
        Me.enableRequiresManager.Size = New System.Drawing.Size(15, 14)
        Me.enableRequiresManager.TabIndex = 22
        Me.enableRequiresManager.UseVisualStyleBackColor = True
        '
        'grpRequiresManager
        '
        Me.grpRequiresManager.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpRequiresManager.Controls.Add(Me.ckRequiresManager)
        Me.grpRequiresManager.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.grpRequiresManager.Location = New System.Drawing.Point(50, 31)
        Me.grpRequiresManager.Name = "grpRequiresManager"
        Me.grpRequiresManager.Size = New System.Drawing.Size(470, 55)
        Me.grpRequiresManager.TabIndex = 24
        Me.grpRequiresManager.TabStop = False
        '
        'ckRequiresManager
        '
        Me.ckRequiresManager.AutoSize = True
        Me.ckRequiresManager.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckRequiresManager.Location = New System.Drawing.Point(15, 23)
        Me.ckRequiresManager.Name = "ckRequiresManager"
        Me.ckRequiresManager.Size = New System.Drawing.Size(330, 19)
        Me.ckRequiresManager.TabIndex = 4
        Me.ckRequiresManager.Text = "Show this button to users with ""manager items"" privilege"
        Me.ckRequiresManager.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.GroupBox7.Location = New System.Drawing.Point(9, 31)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(41, 55)
        Me.GroupBox7.TabIndex = 23
        Me.GroupBox7.TabStop = False
        '
        'enableHasSpecialTaxes
        '
        Me.enableHasSpecialTaxes.AutoSize = True
        Me.enableHasSpecialTaxes.Location = New System.Drawing.Point(22, 115)
        Me.enableHasSpecialTaxes.Name = "enableHasSpecialTaxes"
        Me.enableHasSpecialTaxes.Size = New System.Drawing.Size(15, 14)
        Me.enableHasSpecialTaxes.TabIndex = 25
        Me.enableHasSpecialTaxes.UseVisualStyleBackColor = True
        '
        'grpHasSpecialTaxes
        '
        Me.grpHasSpecialTaxes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpHasSpecialTaxes.Controls.Add(Me.ckHasSpecialTaxes)
        Me.grpHasSpecialTaxes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.grpHasSpecialTaxes.Location = New System.Drawing.Point(50, 89)
        Me.grpHasSpecialTaxes.Name = "grpHasSpecialTaxes"
        Me.grpHasSpecialTaxes.Size = New System.Drawing.Size(470, 55)
        Me.grpHasSpecialTaxes.TabIndex = 27
        Me.grpHasSpecialTaxes.TabStop = False
        '
        'ckHasSpecialTaxes
        '
        Me.ckHasSpecialTaxes.AutoSize = True
        Me.ckHasSpecialTaxes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckHasSpecialTaxes.Location = New System.Drawing.Point(15, 22)
        Me.ckHasSpecialTaxes.Name = "ckHasSpecialTaxes"
        Me.ckHasSpecialTaxes.Size = New System.Drawing.Size(191, 19)
        Me.ckHasSpecialTaxes.TabIndex = 5
        Me.ckHasSpecialTaxes.Text = "Apply special taxes to this item"
        Me.ckHasSpecialTaxes.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.GroupBox9.Location = New System.Drawing.Point(9, 89)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(41, 55)
        Me.GroupBox9.TabIndex = 26
        Me.GroupBox9.TabStop = False
        '
        'enableMixModGroups
        '
        Me.enableMixModGroups.AutoSize = True
        Me.enableMixModGroups.Location = New System.Drawing.Point(22, 176)
        Me.enableMixModGroups.Name = "enableMixModGroups"
        Me.enableMixModGroups.Size = New System.Drawing.Size(15, 14)
        Me.enableMixModGroups.TabIndex = 28
        Me.enableMixModGroups.UseVisualStyleBackColor = True
        '
        'grpMixModGroups
        '
        Me.grpMixModGroups.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMixModGroups.Controls.Add(Me.ckMixModGroups)
        Me.grpMixModGroups.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.grpMixModGroups.Location = New System.Drawing.Point(50, 150)
        Me.grpMixModGroups.Name = "grpMixModGroups"
        Me.grpMixModGroups.Size = New System.Drawing.Size(470, 55)
        Me.grpMixModGroups.TabIndex = 30
        Me.grpMixModGroups.TabStop = False
        '
        'ckMixModGroups
        '
        Me.ckMixModGroups.AutoSize = True
        Me.ckMixModGroups.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckMixModGroups.Location = New System.Drawing.Point(15, 22)
        Me.ckMixModGroups.Name = "ckMixModGroups"
        Me.ckMixModGroups.Size = New System.Drawing.Size(215, 19)
        Me.ckMixModGroups.TabIndex = 5
        Me.ckMixModGroups.Text = "Allow Mix Mod Groups for this item"
        Me.ckMixModGroups.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.GroupBox8.Location = New System.Drawing.Point(9, 150)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(41, 55)
        Me.GroupBox8.TabIndex = 29
        Me.GroupBox8.TabStop = False
        '
        'MultiRecChangeButtonAdvanceOption3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.enableMixModGroups)
        Me.Controls.Add(Me.grpMixModGroups)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.enableHasSpecialTaxes)
        Me.Controls.Add(Me.grpHasSpecialTaxes)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.enableRequiresManager)
        Me.Controls.Add(Me.grpRequiresManager)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblSetItemBarcodeOrPLUNumber)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MultiRecChangeButtonAdvanceOption3"
        Me.Size = New System.Drawing.Size(542, 263)
        Me.grpRequiresManager.ResumeLayout(False)
        Me.grpRequiresManager.PerformLayout()
        Me.grpHasSpecialTaxes.ResumeLayout(False)
        Me.grpHasSpecialTaxes.PerformLayout()
        Me.grpMixModGroups.ResumeLayout(False)
        Me.grpMixModGroups.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSetItemBarcodeOrPLUNumber As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents enableRequiresManager As System.Windows.Forms.CheckBox
    Friend WithEvents grpRequiresManager As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents enableHasSpecialTaxes As System.Windows.Forms.CheckBox
    Friend WithEvents grpHasSpecialTaxes As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents ckRequiresManager As System.Windows.Forms.CheckBox
    Friend WithEvents ckHasSpecialTaxes As System.Windows.Forms.CheckBox
    Friend WithEvents enableMixModGroups As System.Windows.Forms.CheckBox
    Friend WithEvents grpMixModGroups As System.Windows.Forms.GroupBox
    Friend WithEvents ckMixModGroups As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox

End Class
