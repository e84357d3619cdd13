<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class MultiRecChangeButtonAdvanceOption1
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
        Me.enableExcludeFromServiceCharge = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.enableExcludeFromGratuity = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.enableCoversFromItemPrice = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.enableNumberCustomers = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.enableCovers = New System.Windows.Forms.CheckBox
        Me.grpExcludeFromServiceCharge = New System.Windows.Forms.GroupBox
        Me.ckExcludeFromServiceCharge = New System.Windows.Forms.CheckBox
        Me.grpExcludeFromGratuity = New System.Windows.Forms.GroupBox
        Me.ckExcludeFromGratuity = New System.Windows.Forms.CheckBox
        Me.grpCoversFromItemPrice = New System.Windows.Forms.GroupBox
        Me.ckCoversFromItemPrice = New System.Windows.Forms.CheckBox
        Me.grpNumberCustomers = New System.Windows.Forms.GroupBox
        Me.txtNumberCustomers = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.grpCovers = New System.Windows.Forms.GroupBox
        Me.txtCovers = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.grpExcludeFromServiceCharge2 = New System.Windows.Forms.GroupBox
        Me.ckExcludeFromServiceCharge2 = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.enableExcludeFromServiceCharge2 = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpExcludeFromServiceCharge.SuspendLayout()
        Me.grpExcludeFromGratuity.SuspendLayout()
        Me.grpCoversFromItemPrice.SuspendLayout()
        Me.grpNumberCustomers.SuspendLayout()
        Me.grpCovers.SuspendLayout()
        Me.grpExcludeFromServiceCharge2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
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
        Me.GroupBox1.Controls.Add(Me.enableExcludeFromServiceCharge)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(41, 50)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'enableExcludeFromServiceCharge
        '
        Me.enableExcludeFromServiceCharge.AutoSize = True
        Me.enableExcludeFromServiceCharge.Location = New System.Drawing.Point(13, 23)
        Me.enableExcludeFromServiceCharge.Name = "enableExcludeFromServiceCharge"
        Me.enableExcludeFromServiceCharge.Size = New System.Drawing.Size(15, 14)
        Me.enableExcludeFromServiceCharge.TabIndex = 4
        Me.enableExcludeFromServiceCharge.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.enableExcludeFromGratuity)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 142)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(41, 50)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        '
        'enableExcludeFromGratuity
        '
        Me.enableExcludeFromGratuity.AutoSize = True
        Me.enableExcludeFromGratuity.Location = New System.Drawing.Point(13, 22)
        Me.enableExcludeFromGratuity.Name = "enableExcludeFromGratuity"
        Me.enableExcludeFromGratuity.Size = New System.Drawing.Size(15, 14)
        Me.enableExcludeFromGratuity.TabIndex = 20
        Me.enableExcludeFromGratuity.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 201)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(41, 50)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        '
        'enableCoversFromItemPrice
        '
        Me.enableCoversFromItemPrice.AutoSize = True
        Me.enableCoversFromItemPrice.Location = New System.Drawing.Point(22, 222)
        Me.enableCoversFromItemPrice.Name = "enableCoversFromItemPrice"
        Me.enableCoversFromItemPrice.Size = New System.Drawing.Size(15, 14)
        Me.enableCoversFromItemPrice.TabIndex = 21
        Me.enableCoversFromItemPrice.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 260)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(41, 50)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        '
        'enableNumberCustomers
        '
        Me.enableNumberCustomers.AutoSize = True
        Me.enableNumberCustomers.Location = New System.Drawing.Point(22, 282)
        Me.enableNumberCustomers.Name = "enableNumberCustomers"
        Me.enableNumberCustomers.Size = New System.Drawing.Size(15, 14)
        Me.enableNumberCustomers.TabIndex = 5
        Me.enableNumberCustomers.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox5.Location = New System.Drawing.Point(9, 318)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(41, 50)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        '
        'enableCovers
        '
        Me.enableCovers.AutoSize = True
        Me.enableCovers.Location = New System.Drawing.Point(22, 340)
        Me.enableCovers.Name = "enableCovers"
        Me.enableCovers.Size = New System.Drawing.Size(15, 14)
        Me.enableCovers.TabIndex = 5
        Me.enableCovers.UseVisualStyleBackColor = True
        '
        'grpExcludeFromServiceCharge
        '
        Me.grpExcludeFromServiceCharge.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpExcludeFromServiceCharge.Controls.Add(Me.ckExcludeFromServiceCharge)
        Me.grpExcludeFromServiceCharge.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpExcludeFromServiceCharge.Location = New System.Drawing.Point(50, 24)
        Me.grpExcludeFromServiceCharge.Name = "grpExcludeFromServiceCharge"
        Me.grpExcludeFromServiceCharge.Size = New System.Drawing.Size(509, 50)
        Me.grpExcludeFromServiceCharge.TabIndex = 10
        Me.grpExcludeFromServiceCharge.TabStop = False
        Me.grpExcludeFromServiceCharge.Text = "Service charge option"
        '
        'ckExcludeFromServiceCharge
        '
        Me.ckExcludeFromServiceCharge.AutoSize = True
        Me.ckExcludeFromServiceCharge.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckExcludeFromServiceCharge.Location = New System.Drawing.Point(13, 21)
        Me.ckExcludeFromServiceCharge.Name = "ckExcludeFromServiceCharge"
        Me.ckExcludeFromServiceCharge.Size = New System.Drawing.Size(271, 19)
        Me.ckExcludeFromServiceCharge.TabIndex = 1
        Me.ckExcludeFromServiceCharge.Text = "Include this item in service charge calculations"
        Me.ckExcludeFromServiceCharge.UseVisualStyleBackColor = True
        '
        'grpExcludeFromGratuity
        '
        Me.grpExcludeFromGratuity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpExcludeFromGratuity.Controls.Add(Me.ckExcludeFromGratuity)
        Me.grpExcludeFromGratuity.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpExcludeFromGratuity.Location = New System.Drawing.Point(50, 142)
        Me.grpExcludeFromGratuity.Name = "grpExcludeFromGratuity"
        Me.grpExcludeFromGratuity.Size = New System.Drawing.Size(509, 50)
        Me.grpExcludeFromGratuity.TabIndex = 11
        Me.grpExcludeFromGratuity.TabStop = False
        Me.grpExcludeFromGratuity.Text = "Gratuity charge option"
        '
        'ckExcludeFromGratuity
        '
        Me.ckExcludeFromGratuity.AutoSize = True
        Me.ckExcludeFromGratuity.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckExcludeFromGratuity.Location = New System.Drawing.Point(15, 20)
        Me.ckExcludeFromGratuity.Name = "ckExcludeFromGratuity"
        Me.ckExcludeFromGratuity.Size = New System.Drawing.Size(237, 19)
        Me.ckExcludeFromGratuity.TabIndex = 2
        Me.ckExcludeFromGratuity.Text = "Include this item in gratuity calculations"
        Me.ckExcludeFromGratuity.UseVisualStyleBackColor = True
        '
        'grpCoversFromItemPrice
        '
        Me.grpCoversFromItemPrice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCoversFromItemPrice.Controls.Add(Me.ckCoversFromItemPrice)
        Me.grpCoversFromItemPrice.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpCoversFromItemPrice.Location = New System.Drawing.Point(50, 201)
        Me.grpCoversFromItemPrice.Name = "grpCoversFromItemPrice"
        Me.grpCoversFromItemPrice.Size = New System.Drawing.Size(509, 50)
        Me.grpCoversFromItemPrice.TabIndex = 12
        Me.grpCoversFromItemPrice.TabStop = False
        Me.grpCoversFromItemPrice.Text = "Cover count from item price"
        '
        'ckCoversFromItemPrice
        '
        Me.ckCoversFromItemPrice.AutoSize = True
        Me.ckCoversFromItemPrice.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckCoversFromItemPrice.Location = New System.Drawing.Point(15, 21)
        Me.ckCoversFromItemPrice.Name = "ckCoversFromItemPrice"
        Me.ckCoversFromItemPrice.Size = New System.Drawing.Size(413, 19)
        Me.ckCoversFromItemPrice.TabIndex = 4
        Me.ckCoversFromItemPrice.Text = "Set cover count from item price (used for open dollar and weighed items)"
        Me.ckCoversFromItemPrice.UseVisualStyleBackColor = True
        '
        'grpNumberCustomers
        '
        Me.grpNumberCustomers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpNumberCustomers.Controls.Add(Me.txtNumberCustomers)
        Me.grpNumberCustomers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpNumberCustomers.Location = New System.Drawing.Point(50, 260)
        Me.grpNumberCustomers.Name = "grpNumberCustomers"
        Me.grpNumberCustomers.Size = New System.Drawing.Size(509, 50)
        Me.grpNumberCustomers.TabIndex = 13
        Me.grpNumberCustomers.TabStop = False
        Me.grpNumberCustomers.Text = "Customer count - Enter the amount of customers add to the customer count (0-7)"
        '
        'txtNumberCustomers
        '
        Me.txtNumberCustomers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNumberCustomers.Border.Class = "TextBoxBorder"
        Me.txtNumberCustomers.Location = New System.Drawing.Point(15, 19)
        Me.txtNumberCustomers.MaxLength = 1
        Me.txtNumberCustomers.Name = "txtNumberCustomers"
        Me.txtNumberCustomers.Size = New System.Drawing.Size(461, 23)
        Me.txtNumberCustomers.TabIndex = 4
        '
        'grpCovers
        '
        Me.grpCovers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCovers.Controls.Add(Me.txtCovers)
        Me.grpCovers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpCovers.Location = New System.Drawing.Point(50, 318)
        Me.grpCovers.Name = "grpCovers"
        Me.grpCovers.Size = New System.Drawing.Size(509, 50)
        Me.grpCovers.TabIndex = 14
        Me.grpCovers.TabStop = False
        Me.grpCovers.Text = "Cover count - Enter the amount of covers add to the cover count (-10.0 to 10.0)"
        '
        'txtCovers
        '
        Me.txtCovers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCovers.Border.Class = "TextBoxBorder"
        Me.txtCovers.Location = New System.Drawing.Point(15, 19)
        Me.txtCovers.MaxLength = 5
        Me.txtCovers.Name = "txtCovers"
        Me.txtCovers.Size = New System.Drawing.Size(461, 23)
        Me.txtCovers.TabIndex = 7
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(47, 400)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(509, 29)
        Me.lblErrorMessage.TabIndex = 19
        Me.lblErrorMessage.Visible = False
        '
        'grpExcludeFromServiceCharge2
        '
        Me.grpExcludeFromServiceCharge2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpExcludeFromServiceCharge2.Controls.Add(Me.ckExcludeFromServiceCharge2)
        Me.grpExcludeFromServiceCharge2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpExcludeFromServiceCharge2.Location = New System.Drawing.Point(50, 83)
        Me.grpExcludeFromServiceCharge2.Name = "grpExcludeFromServiceCharge2"
        Me.grpExcludeFromServiceCharge2.Size = New System.Drawing.Size(509, 50)
        Me.grpExcludeFromServiceCharge2.TabIndex = 23
        Me.grpExcludeFromServiceCharge2.TabStop = False
        Me.grpExcludeFromServiceCharge2.Text = "Service charge 2 option"
        '
        'ckExcludeFromServiceCharge2
        '
        Me.ckExcludeFromServiceCharge2.AutoSize = True
        Me.ckExcludeFromServiceCharge2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckExcludeFromServiceCharge2.Location = New System.Drawing.Point(13, 22)
        Me.ckExcludeFromServiceCharge2.Name = "ckExcludeFromServiceCharge2"
        Me.ckExcludeFromServiceCharge2.Size = New System.Drawing.Size(280, 19)
        Me.ckExcludeFromServiceCharge2.TabIndex = 1
        Me.ckExcludeFromServiceCharge2.Text = "Include this item in service charge 2 calculations"
        Me.ckExcludeFromServiceCharge2.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.enableExcludeFromServiceCharge2)
        Me.GroupBox7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox7.Location = New System.Drawing.Point(9, 83)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(41, 50)
        Me.GroupBox7.TabIndex = 22
        Me.GroupBox7.TabStop = False
        '
        'enableExcludeFromServiceCharge2
        '
        Me.enableExcludeFromServiceCharge2.AutoSize = True
        Me.enableExcludeFromServiceCharge2.Location = New System.Drawing.Point(13, 22)
        Me.enableExcludeFromServiceCharge2.Name = "enableExcludeFromServiceCharge2"
        Me.enableExcludeFromServiceCharge2.Size = New System.Drawing.Size(15, 14)
        Me.enableExcludeFromServiceCharge2.TabIndex = 4
        Me.enableExcludeFromServiceCharge2.UseVisualStyleBackColor = True
        '
        'MultiRecChangeButtonAdvanceOption1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.grpExcludeFromServiceCharge2)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.enableCovers)
        Me.Controls.Add(Me.enableNumberCustomers)
        Me.Controls.Add(Me.enableCoversFromItemPrice)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.grpCovers)
        Me.Controls.Add(Me.grpNumberCustomers)
        Me.Controls.Add(Me.grpCoversFromItemPrice)
        Me.Controls.Add(Me.grpExcludeFromGratuity)
        Me.Controls.Add(Me.grpExcludeFromServiceCharge)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.lblSetItemBarcodeOrPLUNumber)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MultiRecChangeButtonAdvanceOption1"
        Me.Size = New System.Drawing.Size(581, 448)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpExcludeFromServiceCharge.ResumeLayout(False)
        Me.grpExcludeFromServiceCharge.PerformLayout()
        Me.grpExcludeFromGratuity.ResumeLayout(False)
        Me.grpExcludeFromGratuity.PerformLayout()
        Me.grpCoversFromItemPrice.ResumeLayout(False)
        Me.grpCoversFromItemPrice.PerformLayout()
        Me.grpNumberCustomers.ResumeLayout(False)
        Me.grpCovers.ResumeLayout(False)
        Me.grpExcludeFromServiceCharge2.ResumeLayout(False)
        Me.grpExcludeFromServiceCharge2.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSetItemBarcodeOrPLUNumber As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents grpNumberCustomers As System.Windows.Forms.GroupBox
    Friend WithEvents grpExcludeFromServiceCharge As System.Windows.Forms.GroupBox
    Friend WithEvents grpCovers As System.Windows.Forms.GroupBox
    Friend WithEvents grpExcludeFromGratuity As System.Windows.Forms.GroupBox
    Friend WithEvents grpCoversFromItemPrice As System.Windows.Forms.GroupBox
    Friend WithEvents enableExcludeFromServiceCharge As System.Windows.Forms.CheckBox
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents enableExcludeFromGratuity As System.Windows.Forms.CheckBox
    Friend WithEvents enableCoversFromItemPrice As System.Windows.Forms.CheckBox
    Friend WithEvents enableNumberCustomers As System.Windows.Forms.CheckBox
    Friend WithEvents enableCovers As System.Windows.Forms.CheckBox
    Friend WithEvents ckExcludeFromServiceCharge As System.Windows.Forms.CheckBox
    Friend WithEvents ckExcludeFromGratuity As System.Windows.Forms.CheckBox
    Friend WithEvents ckCoversFromItemPrice As System.Windows.Forms.CheckBox
    Friend WithEvents txtNumberCustomers As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtCovers As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents grpExcludeFromServiceCharge2 As System.Windows.Forms.GroupBox
    Friend WithEvents ckExcludeFromServiceCharge2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents enableExcludeFromServiceCharge2 As System.Windows.Forms.CheckBox
End Class
