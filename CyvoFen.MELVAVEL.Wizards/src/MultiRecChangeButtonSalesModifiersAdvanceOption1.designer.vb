<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiRecChangeButtonSalesModifiersAdvanceOption1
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
        Me.lblSetItemBarcodeOrPLUNumber = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.enableModifyModifyMayChanges = New System.Windows.Forms.CheckBox
        Me.grpModifierPopup = New System.Windows.Forms.GroupBox
        Me.optModifyMays = New System.Windows.Forms.RadioButton
        Me.optModifyNone = New System.Windows.Forms.RadioButton
        Me.optModifyAll = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.grpModifierPopup.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSetItemBarcodeOrPLUNumber
        '
        Me.lblSetItemBarcodeOrPLUNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSetItemBarcodeOrPLUNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetItemBarcodeOrPLUNumber.Location = New System.Drawing.Point(7, 8)
        Me.lblSetItemBarcodeOrPLUNumber.Name = "lblSetItemBarcodeOrPLUNumber"
        Me.lblSetItemBarcodeOrPLUNumber.Size = New System.Drawing.Size(142, 20)
        Me.lblSetItemBarcodeOrPLUNumber.TabIndex = 2
        Me.lblSetItemBarcodeOrPLUNumber.Text = "Apply"
        Me.lblSetItemBarcodeOrPLUNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.enableModifyModifyMayChanges)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 31)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(41, 105)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'enableModifyModifyMayChanges
        '
        Me.enableModifyModifyMayChanges.AutoSize = True
        Me.enableModifyModifyMayChanges.Location = New System.Drawing.Point(13, 46)
        Me.enableModifyModifyMayChanges.Name = "enableModifyModifyMayChanges"
        Me.enableModifyModifyMayChanges.Size = New System.Drawing.Size(15, 14)
        Me.enableModifyModifyMayChanges.TabIndex = 4
        Me.enableModifyModifyMayChanges.UseVisualStyleBackColor = True
        '
        'grpModifierPopup
        '
        Me.grpModifierPopup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpModifierPopup.Controls.Add(Me.optModifyMays)
        Me.grpModifierPopup.Controls.Add(Me.optModifyNone)
        Me.grpModifierPopup.Controls.Add(Me.optModifyAll)
        Me.grpModifierPopup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpModifierPopup.Location = New System.Drawing.Point(50, 31)
        Me.grpModifierPopup.Name = "grpModifierPopup"
        Me.grpModifierPopup.Size = New System.Drawing.Size(509, 105)
        Me.grpModifierPopup.TabIndex = 10
        Me.grpModifierPopup.TabStop = False
        Me.grpModifierPopup.Text = "Select how a modifier should pop up"
        '
        'optModifyMays
        '
        Me.optModifyMays.AutoSize = True
        Me.optModifyMays.Location = New System.Drawing.Point(16, 73)
        Me.optModifyMays.Name = "optModifyMays"
        Me.optModifyMays.Size = New System.Drawing.Size(326, 19)
        Me.optModifyMays.TabIndex = 8
        Me.optModifyMays.TabStop = True
        Me.optModifyMays.Text = "Must select modifiers pop-up when the button is pressed"
        Me.optModifyMays.UseVisualStyleBackColor = True
        '
        'optModifyNone
        '
        Me.optModifyNone.AutoSize = True
        Me.optModifyNone.Location = New System.Drawing.Point(16, 48)
        Me.optModifyNone.Name = "optModifyNone"
        Me.optModifyNone.Size = New System.Drawing.Size(282, 19)
        Me.optModifyNone.TabIndex = 7
        Me.optModifyNone.TabStop = True
        Me.optModifyNone.Text = "No modifiers pop-up when the button is pressed"
        Me.optModifyNone.UseVisualStyleBackColor = True
        '
        'optModifyAll
        '
        Me.optModifyAll.AutoSize = True
        Me.optModifyAll.Location = New System.Drawing.Point(16, 23)
        Me.optModifyAll.Name = "optModifyAll"
        Me.optModifyAll.Size = New System.Drawing.Size(280, 19)
        Me.optModifyAll.TabIndex = 6
        Me.optModifyAll.TabStop = True
        Me.optModifyAll.Text = "All modifiers pop-up when the button is pressed"
        Me.optModifyAll.UseVisualStyleBackColor = True
        '
        'MultiRecChangeButtonSalesModifiersAdvanceOption1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.grpModifierPopup)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblSetItemBarcodeOrPLUNumber)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MultiRecChangeButtonSalesModifiersAdvanceOption1"
        Me.Size = New System.Drawing.Size(581, 406)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpModifierPopup.ResumeLayout(False)
        Me.grpModifierPopup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblSetItemBarcodeOrPLUNumber As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpModifierPopup As System.Windows.Forms.GroupBox
    Friend WithEvents enableModifyModifyMayChanges As System.Windows.Forms.CheckBox
    Friend WithEvents enableExcludeFromServiceCharge2 As System.Windows.Forms.CheckBox
    Friend WithEvents optModifyMays As System.Windows.Forms.RadioButton
    Friend WithEvents optModifyNone As System.Windows.Forms.RadioButton
    Friend WithEvents optModifyAll As System.Windows.Forms.RadioButton
End Class
