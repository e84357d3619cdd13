<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class MultiRecChangeItemAdvanceOption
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ckMasterItemNumber = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ckPrepMinutes = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ckFoodCostFromRecipeEnabled = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ckCovers = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.ckPoints = New System.Windows.Forms.CheckBox
        Me.grpMasterItemNumber = New System.Windows.Forms.GroupBox
        Me.txtMasterItemNumber = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txtPrepMinutes = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.grpPrepMinutes = New System.Windows.Forms.GroupBox
        Me.grpFoodCostFromRecipe = New System.Windows.Forms.GroupBox
        Me.ckFoodCostFromRecipe = New System.Windows.Forms.CheckBox
        Me.txtCovers = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.grpCovers = New System.Windows.Forms.GroupBox
        Me.txtPoints = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.grpPoints = New System.Windows.Forms.GroupBox
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpMasterItemNumber.SuspendLayout()
        Me.grpPrepMinutes.SuspendLayout()
        Me.grpFoodCostFromRecipe.SuspendLayout()
        Me.grpCovers.SuspendLayout()
        Me.grpPoints.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSetItemBarcodeOrPLUNumber
        '
        Me.lblSetItemBarcodeOrPLUNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSetItemBarcodeOrPLUNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetItemBarcodeOrPLUNumber.Location = New System.Drawing.Point(7, 8)
        Me.lblSetItemBarcodeOrPLUNumber.Name = "lblSetItemBarcodeOrPLUNumber"
        Me.lblSetItemBarcodeOrPLUNumber.Size = New System.Drawing.Size(42, 20)
        Me.lblSetItemBarcodeOrPLUNumber.TabIndex = 2
        Me.lblSetItemBarcodeOrPLUNumber.Text = "Apply"
        Me.lblSetItemBarcodeOrPLUNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.ckMasterItemNumber)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 31)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(41, 55)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'ckMasterItemNumber
        '
        Me.ckMasterItemNumber.AutoSize = True
        Me.ckMasterItemNumber.Location = New System.Drawing.Point(13, 24)
        Me.ckMasterItemNumber.Name = "ckMasterItemNumber"
        Me.ckMasterItemNumber.Size = New System.Drawing.Size(15, 14)
        Me.ckMasterItemNumber.TabIndex = 4
        Me.ckMasterItemNumber.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ckPrepMinutes)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 90)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(41, 55)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        '
        'ckPrepMinutes
        '
        Me.ckPrepMinutes.AutoSize = True
        Me.ckPrepMinutes.Location = New System.Drawing.Point(13, 24)
        Me.ckPrepMinutes.Name = "ckPrepMinutes"
        Me.ckPrepMinutes.Size = New System.Drawing.Size(15, 14)
        Me.ckPrepMinutes.TabIndex = 20
        Me.ckPrepMinutes.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 149)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(41, 55)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        '
        'ckFoodCostFromRecipeEnabled
        '
        Me.ckFoodCostFromRecipeEnabled.AutoSize = True
        Me.ckFoodCostFromRecipeEnabled.Location = New System.Drawing.Point(22, 172)
        Me.ckFoodCostFromRecipeEnabled.Name = "ckFoodCostFromRecipeEnabled"
        Me.ckFoodCostFromRecipeEnabled.Size = New System.Drawing.Size(15, 14)
        Me.ckFoodCostFromRecipeEnabled.TabIndex = 21
        Me.ckFoodCostFromRecipeEnabled.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 208)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(41, 55)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        '
        'ckCovers
        '
        Me.ckCovers.AutoSize = True
        Me.ckCovers.Location = New System.Drawing.Point(22, 232)
        Me.ckCovers.Name = "ckCovers"
        Me.ckCovers.Size = New System.Drawing.Size(15, 14)
        Me.ckCovers.TabIndex = 5
        Me.ckCovers.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox5.Location = New System.Drawing.Point(9, 266)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(41, 55)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        '
        'ckPoints
        '
        Me.ckPoints.AutoSize = True
        Me.ckPoints.Location = New System.Drawing.Point(22, 290)
        Me.ckPoints.Name = "ckPoints"
        Me.ckPoints.Size = New System.Drawing.Size(15, 14)
        Me.ckPoints.TabIndex = 5
        Me.ckPoints.UseVisualStyleBackColor = True
        '
        'grpMasterItemNumber
        '
        Me.grpMasterItemNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMasterItemNumber.Controls.Add(Me.txtMasterItemNumber)
        Me.grpMasterItemNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpMasterItemNumber.Location = New System.Drawing.Point(50, 31)
        Me.grpMasterItemNumber.Name = "grpMasterItemNumber"
        Me.grpMasterItemNumber.Size = New System.Drawing.Size(409, 55)
        Me.grpMasterItemNumber.TabIndex = 10
        Me.grpMasterItemNumber.TabStop = False
        Me.grpMasterItemNumber.Text = "Assign a Master item number"
        '
        'txtMasterItemNumber
        '
        Me.txtMasterItemNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMasterItemNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtMasterItemNumber.Location = New System.Drawing.Point(6, 24)
        Me.txtMasterItemNumber.MaxLength = 100
        Me.txtMasterItemNumber.Name = "txtMasterItemNumber"
        Me.txtMasterItemNumber.Size = New System.Drawing.Size(397, 23)
        Me.txtMasterItemNumber.TabIndex = 1
        '
        'txtPrepMinutes
        '
        Me.txtPrepMinutes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPrepMinutes.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtPrepMinutes.Location = New System.Drawing.Point(6, 24)
        Me.txtPrepMinutes.MaxLength = 100
        Me.txtPrepMinutes.Name = "txtPrepMinutes"
        Me.txtPrepMinutes.Size = New System.Drawing.Size(397, 23)
        Me.txtPrepMinutes.TabIndex = 1
        '
        'grpPrepMinutes
        '
        Me.grpPrepMinutes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPrepMinutes.Controls.Add(Me.txtPrepMinutes)
        Me.grpPrepMinutes.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpPrepMinutes.Location = New System.Drawing.Point(50, 90)
        Me.grpPrepMinutes.Name = "grpPrepMinutes"
        Me.grpPrepMinutes.Size = New System.Drawing.Size(409, 55)
        Me.grpPrepMinutes.TabIndex = 11
        Me.grpPrepMinutes.TabStop = False
        Me.grpPrepMinutes.Text = "Prep Options -Enter the amount of time it takes to prepare"
        '
        'grpFoodCostFromRecipe
        '
        Me.grpFoodCostFromRecipe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpFoodCostFromRecipe.Controls.Add(Me.ckFoodCostFromRecipe)
        Me.grpFoodCostFromRecipe.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpFoodCostFromRecipe.Location = New System.Drawing.Point(50, 149)
        Me.grpFoodCostFromRecipe.Name = "grpFoodCostFromRecipe"
        Me.grpFoodCostFromRecipe.Size = New System.Drawing.Size(409, 55)
        Me.grpFoodCostFromRecipe.TabIndex = 12
        Me.grpFoodCostFromRecipe.TabStop = False
        Me.grpFoodCostFromRecipe.Text = "Food cost options"
        '
        'ckFoodCostFromRecipe
        '
        Me.ckFoodCostFromRecipe.AutoSize = True
        Me.ckFoodCostFromRecipe.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckFoodCostFromRecipe.Location = New System.Drawing.Point(9, 23)
        Me.ckFoodCostFromRecipe.Name = "ckFoodCostFromRecipe"
        Me.ckFoodCostFromRecipe.Size = New System.Drawing.Size(271, 19)
        Me.ckFoodCostFromRecipe.TabIndex = 3
        Me.ckFoodCostFromRecipe.Text = "Get the food cost for this item from the recipe."
        Me.ckFoodCostFromRecipe.UseVisualStyleBackColor = True
        '
        'txtCovers
        '
        Me.txtCovers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCovers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtCovers.Location = New System.Drawing.Point(6, 24)
        Me.txtCovers.MaxLength = 100
        Me.txtCovers.Name = "txtCovers"
        Me.txtCovers.Size = New System.Drawing.Size(397, 23)
        Me.txtCovers.TabIndex = 1
        '
        'grpCovers
        '
        Me.grpCovers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCovers.Controls.Add(Me.txtCovers)
        Me.grpCovers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpCovers.Location = New System.Drawing.Point(50, 208)
        Me.grpCovers.Name = "grpCovers"
        Me.grpCovers.Size = New System.Drawing.Size(409, 55)
        Me.grpCovers.TabIndex = 13
        Me.grpCovers.TabStop = False
        Me.grpCovers.Text = "Cover count - How many covers add to the cover count? (-10.0 to 10.0)"
        '
        'txtPoints
        '
        Me.txtPoints.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPoints.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtPoints.Location = New System.Drawing.Point(6, 24)
        Me.txtPoints.MaxLength = 100
        Me.txtPoints.Name = "txtPoints"
        Me.txtPoints.Size = New System.Drawing.Size(397, 23)
        Me.txtPoints.TabIndex = 1
        '
        'grpPoints
        '
        Me.grpPoints.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPoints.Controls.Add(Me.txtPoints)
        Me.grpPoints.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpPoints.Location = New System.Drawing.Point(50, 266)
        Me.grpPoints.Name = "grpPoints"
        Me.grpPoints.Size = New System.Drawing.Size(409, 55)
        Me.grpPoints.TabIndex = 14
        Me.grpPoints.TabStop = False
        Me.grpPoints.Text = "Points - How many points add to a patrons frequent dining points?(1-10)"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(47, 328)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(409, 29)
        Me.lblErrorMessage.TabIndex = 19
        Me.lblErrorMessage.Visible = False
        '
        'MultiRecChangeItemAdvanceOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.ckPoints)
        Me.Controls.Add(Me.ckCovers)
        Me.Controls.Add(Me.ckFoodCostFromRecipeEnabled)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.grpPoints)
        Me.Controls.Add(Me.grpCovers)
        Me.Controls.Add(Me.grpFoodCostFromRecipe)
        Me.Controls.Add(Me.grpPrepMinutes)
        Me.Controls.Add(Me.grpMasterItemNumber)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.lblSetItemBarcodeOrPLUNumber)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MultiRecChangeItemAdvanceOption"
        Me.Size = New System.Drawing.Size(481, 373)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpMasterItemNumber.ResumeLayout(False)
        Me.grpPrepMinutes.ResumeLayout(False)
        Me.grpFoodCostFromRecipe.ResumeLayout(False)
        Me.grpFoodCostFromRecipe.PerformLayout()
        Me.grpCovers.ResumeLayout(False)
        Me.grpPoints.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSetItemBarcodeOrPLUNumber As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMasterItemNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtPrepMinutes As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtPoints As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtCovers As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ckFoodCostFromRecipe As System.Windows.Forms.CheckBox
    Friend WithEvents grpCovers As System.Windows.Forms.GroupBox
    Friend WithEvents grpMasterItemNumber As System.Windows.Forms.GroupBox
    Friend WithEvents grpPoints As System.Windows.Forms.GroupBox
    Friend WithEvents grpPrepMinutes As System.Windows.Forms.GroupBox
    Friend WithEvents grpFoodCostFromRecipe As System.Windows.Forms.GroupBox
    Friend WithEvents ckMasterItemNumber As System.Windows.Forms.CheckBox
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents ckPrepMinutes As System.Windows.Forms.CheckBox
    Friend WithEvents ckFoodCostFromRecipeEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents ckCovers As System.Windows.Forms.CheckBox
    Friend WithEvents ckPoints As System.Windows.Forms.CheckBox
End Class
