<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiRecChangeButtonAdvanceOption2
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
        Me.lblSetItemBarcodeOrPLUNumber = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.enablePrintZeroDollars = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.enablePrintScaleLabel = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.enableRequiresSeatNumber = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.enableExcludeCoupons = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.enableHasReorder = New System.Windows.Forms.CheckBox()
        Me.grpPrintZeroDollars = New System.Windows.Forms.GroupBox()
        Me.ckPrintZeroDollars = New System.Windows.Forms.CheckBox()
        Me.grpPrintScaleLabel = New System.Windows.Forms.GroupBox()
        Me.ckPrintScaleLabel = New System.Windows.Forms.CheckBox()
        Me.grpRequiresSeatNumber = New System.Windows.Forms.GroupBox()
        Me.ckRequiresSeatNumber = New System.Windows.Forms.CheckBox()
        Me.grpExcludeCoupons = New System.Windows.Forms.GroupBox()
        Me.ckExcludeCoupons = New System.Windows.Forms.CheckBox()
        Me.grpHasReorder = New System.Windows.Forms.GroupBox()
        Me.ckHasReorder = New System.Windows.Forms.CheckBox()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpPrintZeroDollars.SuspendLayout()
        Me.grpPrintScaleLabel.SuspendLayout()
        Me.grpRequiresSeatNumber.SuspendLayout()
        Me.grpExcludeCoupons.SuspendLayout()
        Me.grpHasReorder.SuspendLayout()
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
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.enablePrintZeroDollars)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 31)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(41, 55)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'enablePrintZeroDollars
        '
        Me.enablePrintZeroDollars.AutoSize = True
        Me.enablePrintZeroDollars.Location = New System.Drawing.Point(13, 24)
        Me.enablePrintZeroDollars.Name = "enablePrintZeroDollars"
        Me.enablePrintZeroDollars.Size = New System.Drawing.Size(15, 14)
        Me.enablePrintZeroDollars.TabIndex = 4
        Me.enablePrintZeroDollars.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.enablePrintScaleLabel)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 90)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(41, 55)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        '
        'enablePrintScaleLabel
        '
        Me.enablePrintScaleLabel.AutoSize = True
        Me.enablePrintScaleLabel.Location = New System.Drawing.Point(13, 24)
        Me.enablePrintScaleLabel.Name = "enablePrintScaleLabel"
        Me.enablePrintScaleLabel.Size = New System.Drawing.Size(15, 14)
        Me.enablePrintScaleLabel.TabIndex = 20
        Me.enablePrintScaleLabel.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 149)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(41, 55)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        '
        'enableRequiresSeatNumber
        '
        Me.enableRequiresSeatNumber.AutoSize = True
        Me.enableRequiresSeatNumber.Location = New System.Drawing.Point(22, 172)
        Me.enableRequiresSeatNumber.Name = "enableRequiresSeatNumber"
        Me.enableRequiresSeatNumber.Size = New System.Drawing.Size(15, 14)
        Me.enableRequiresSeatNumber.TabIndex = 21
        Me.enableRequiresSeatNumber.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 208)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(41, 55)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        '
        'enableExcludeCoupons
        '
        Me.enableExcludeCoupons.AutoSize = True
        Me.enableExcludeCoupons.Location = New System.Drawing.Point(22, 232)
        Me.enableExcludeCoupons.Name = "enableExcludeCoupons"
        Me.enableExcludeCoupons.Size = New System.Drawing.Size(15, 14)
        Me.enableExcludeCoupons.TabIndex = 5
        Me.enableExcludeCoupons.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.GroupBox5.Location = New System.Drawing.Point(9, 266)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(41, 55)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        '
        'enableHasReorder
        '
        Me.enableHasReorder.AutoSize = True
        Me.enableHasReorder.Location = New System.Drawing.Point(22, 290)
        Me.enableHasReorder.Name = "enableHasReorder"
        Me.enableHasReorder.Size = New System.Drawing.Size(15, 14)
        Me.enableHasReorder.TabIndex = 5
        Me.enableHasReorder.UseVisualStyleBackColor = True
        '
        'grpPrintZeroDollars
        '
        Me.grpPrintZeroDollars.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPrintZeroDollars.Controls.Add(Me.ckPrintZeroDollars)
        Me.grpPrintZeroDollars.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.grpPrintZeroDollars.Location = New System.Drawing.Point(50, 31)
        Me.grpPrintZeroDollars.Name = "grpPrintZeroDollars"
        Me.grpPrintZeroDollars.Size = New System.Drawing.Size(470, 55)
        Me.grpPrintZeroDollars.TabIndex = 10
        Me.grpPrintZeroDollars.TabStop = False
        '
        'ckPrintZeroDollars
        '
        Me.ckPrintZeroDollars.AutoSize = True
        Me.ckPrintZeroDollars.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPrintZeroDollars.Location = New System.Drawing.Point(15, 23)
        Me.ckPrintZeroDollars.Name = "ckPrintZeroDollars"
        Me.ckPrintZeroDollars.Size = New System.Drawing.Size(417, 19)
        Me.ckPrintZeroDollars.TabIndex = 1
        Me.ckPrintZeroDollars.Text = "Print zero dollar item on the guest check (disable to exclude from check)"
        Me.ckPrintZeroDollars.UseVisualStyleBackColor = True
        '
        'grpPrintScaleLabel
        '
        Me.grpPrintScaleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPrintScaleLabel.Controls.Add(Me.ckPrintScaleLabel)
        Me.grpPrintScaleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.grpPrintScaleLabel.Location = New System.Drawing.Point(50, 90)
        Me.grpPrintScaleLabel.Name = "grpPrintScaleLabel"
        Me.grpPrintScaleLabel.Size = New System.Drawing.Size(470, 55)
        Me.grpPrintScaleLabel.TabIndex = 11
        Me.grpPrintScaleLabel.TabStop = False
        '
        'ckPrintScaleLabel
        '
        Me.ckPrintScaleLabel.AutoSize = True
        Me.ckPrintScaleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPrintScaleLabel.Location = New System.Drawing.Point(15, 22)
        Me.ckPrintScaleLabel.Name = "ckPrintScaleLabel"
        Me.ckPrintScaleLabel.Size = New System.Drawing.Size(272, 19)
        Me.ckPrintScaleLabel.TabIndex = 2
        Me.ckPrintScaleLabel.Text = "Print scale label (used for weight scale items)"
        Me.ckPrintScaleLabel.UseVisualStyleBackColor = True
        '
        'grpRequiresSeatNumber
        '
        Me.grpRequiresSeatNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpRequiresSeatNumber.Controls.Add(Me.ckRequiresSeatNumber)
        Me.grpRequiresSeatNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.grpRequiresSeatNumber.Location = New System.Drawing.Point(50, 149)
        Me.grpRequiresSeatNumber.Name = "grpRequiresSeatNumber"
        Me.grpRequiresSeatNumber.Size = New System.Drawing.Size(470, 55)
        Me.grpRequiresSeatNumber.TabIndex = 12
        Me.grpRequiresSeatNumber.TabStop = False
        '
        'ckRequiresSeatNumber
        '
        Me.ckRequiresSeatNumber.AutoSize = True
        Me.ckRequiresSeatNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckRequiresSeatNumber.Location = New System.Drawing.Point(15, 22)
        Me.ckRequiresSeatNumber.Name = "ckRequiresSeatNumber"
        Me.ckRequiresSeatNumber.Size = New System.Drawing.Size(260, 19)
        Me.ckRequiresSeatNumber.TabIndex = 1
        Me.ckRequiresSeatNumber.Text = "A seat number is required to order this item"
        Me.ckRequiresSeatNumber.UseVisualStyleBackColor = True
        '
        'grpExcludeCoupons
        '
        Me.grpExcludeCoupons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpExcludeCoupons.Controls.Add(Me.ckExcludeCoupons)
        Me.grpExcludeCoupons.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.grpExcludeCoupons.Location = New System.Drawing.Point(50, 208)
        Me.grpExcludeCoupons.Name = "grpExcludeCoupons"
        Me.grpExcludeCoupons.Size = New System.Drawing.Size(470, 55)
        Me.grpExcludeCoupons.TabIndex = 13
        Me.grpExcludeCoupons.TabStop = False
        '
        'ckExcludeCoupons
        '
        Me.ckExcludeCoupons.AutoSize = True
        Me.ckExcludeCoupons.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckExcludeCoupons.Location = New System.Drawing.Point(15, 22)
        Me.ckExcludeCoupons.Name = "ckExcludeCoupons"
        Me.ckExcludeCoupons.Size = New System.Drawing.Size(192, 19)
        Me.ckExcludeCoupons.TabIndex = 2
        Me.ckExcludeCoupons.Text = "This item qualifies for coupons"
        Me.ckExcludeCoupons.UseVisualStyleBackColor = True
        '
        'grpHasReorder
        '
        Me.grpHasReorder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpHasReorder.Controls.Add(Me.ckHasReorder)
        Me.grpHasReorder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.grpHasReorder.Location = New System.Drawing.Point(50, 266)
        Me.grpHasReorder.Name = "grpHasReorder"
        Me.grpHasReorder.Size = New System.Drawing.Size(470, 55)
        Me.grpHasReorder.TabIndex = 14
        Me.grpHasReorder.TabStop = False
        '
        'ckHasReorder
        '
        Me.ckHasReorder.AutoSize = True
        Me.ckHasReorder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckHasReorder.Location = New System.Drawing.Point(15, 22)
        Me.ckHasReorder.Name = "ckHasReorder"
        Me.ckHasReorder.Size = New System.Drawing.Size(377, 19)
        Me.ckHasReorder.TabIndex = 3
        Me.ckHasReorder.Text = "This button will be used for a title only, and will not order anything"
        Me.ckHasReorder.UseVisualStyleBackColor = True
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(47, 330)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(470, 29)
        Me.lblErrorMessage.TabIndex = 19
        Me.lblErrorMessage.Visible = False
        '
        'MultiRecChangeButtonAdvanceOption2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.enableHasReorder)
        Me.Controls.Add(Me.enableExcludeCoupons)
        Me.Controls.Add(Me.enableRequiresSeatNumber)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.grpHasReorder)
        Me.Controls.Add(Me.grpExcludeCoupons)
        Me.Controls.Add(Me.grpRequiresSeatNumber)
        Me.Controls.Add(Me.grpPrintScaleLabel)
        Me.Controls.Add(Me.grpPrintZeroDollars)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.lblSetItemBarcodeOrPLUNumber)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MultiRecChangeButtonAdvanceOption2"
        Me.Size = New System.Drawing.Size(542, 359)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpPrintZeroDollars.ResumeLayout(False)
        Me.grpPrintZeroDollars.PerformLayout()
        Me.grpPrintScaleLabel.ResumeLayout(False)
        Me.grpPrintScaleLabel.PerformLayout()
        Me.grpRequiresSeatNumber.ResumeLayout(False)
        Me.grpRequiresSeatNumber.PerformLayout()
        Me.grpExcludeCoupons.ResumeLayout(False)
        Me.grpExcludeCoupons.PerformLayout()
        Me.grpHasReorder.ResumeLayout(False)
        Me.grpHasReorder.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSetItemBarcodeOrPLUNumber As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents grpExcludeCoupons As System.Windows.Forms.GroupBox
    Friend WithEvents grpPrintZeroDollars As System.Windows.Forms.GroupBox
    Friend WithEvents grpHasReorder As System.Windows.Forms.GroupBox
    Friend WithEvents grpPrintScaleLabel As System.Windows.Forms.GroupBox
    Friend WithEvents grpRequiresSeatNumber As System.Windows.Forms.GroupBox
    Friend WithEvents enablePrintZeroDollars As System.Windows.Forms.CheckBox
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents enablePrintScaleLabel As System.Windows.Forms.CheckBox
    Friend WithEvents enableRequiresSeatNumber As System.Windows.Forms.CheckBox
    Friend WithEvents enableExcludeCoupons As System.Windows.Forms.CheckBox
    Friend WithEvents enableHasReorder As System.Windows.Forms.CheckBox
    Friend WithEvents ckPrintZeroDollars As System.Windows.Forms.CheckBox
    Friend WithEvents ckPrintScaleLabel As System.Windows.Forms.CheckBox
    Friend WithEvents ckRequiresSeatNumber As System.Windows.Forms.CheckBox
    Friend WithEvents ckExcludeCoupons As System.Windows.Forms.CheckBox
    Friend WithEvents ckHasReorder As System.Windows.Forms.CheckBox

End Class
