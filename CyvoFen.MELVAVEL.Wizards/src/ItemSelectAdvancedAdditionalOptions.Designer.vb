<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemSelectAdvancedAdditionalOptions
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
        Me.grpFoodOptions = New System.Windows.Forms.GroupBox
        Me.txtFoodCost = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblSetPlateCost = New System.Windows.Forms.Label
        Me.ckFoodCostFromRecipe = New System.Windows.Forms.CheckBox
        Me.lblBatchMultiplierInfo = New System.Windows.Forms.Label
        Me.txtBatchMultiplier = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblBatchMultiplier = New System.Windows.Forms.Label
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.grpFoodCoverPointOptions = New System.Windows.Forms.GroupBox
        Me.txtPoints = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblHowManyPointsDoesItemAdd = New System.Windows.Forms.Label
        Me.txtCovers = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblHowManyCoversDoesThisItemAddToCoverCount = New System.Windows.Forms.Label
        Me.lnkHelpLink = New System.Windows.Forms.LinkLabel
        Me.grpFoodOptions.SuspendLayout()
        Me.grpFoodCoverPointOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpFoodOptions
        '
        Me.grpFoodOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpFoodOptions.Controls.Add(Me.txtFoodCost)
        Me.grpFoodOptions.Controls.Add(Me.lblSetPlateCost)
        Me.grpFoodOptions.Controls.Add(Me.ckFoodCostFromRecipe)
        Me.grpFoodOptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpFoodOptions.Location = New System.Drawing.Point(3, 0)
        Me.grpFoodOptions.Name = "grpFoodOptions"
        Me.grpFoodOptions.Size = New System.Drawing.Size(503, 103)
        Me.grpFoodOptions.TabIndex = 0
        Me.grpFoodOptions.TabStop = False
        Me.grpFoodOptions.Text = "Food cost options"
        '
        'txtFoodCost
        '
        Me.txtFoodCost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtFoodCost.Border.Class = "TextBoxBorder"
        Me.txtFoodCost.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtFoodCost.Location = New System.Drawing.Point(6, 39)
        Me.txtFoodCost.MaxLength = 8
        Me.txtFoodCost.Name = "txtFoodCost"
        Me.txtFoodCost.Size = New System.Drawing.Size(491, 23)
        Me.txtFoodCost.TabIndex = 1
        '
        'lblSetPlateCost
        '
        Me.lblSetPlateCost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSetPlateCost.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetPlateCost.Location = New System.Drawing.Point(3, 21)
        Me.lblSetPlateCost.Name = "lblSetPlateCost"
        Me.lblSetPlateCost.Size = New System.Drawing.Size(463, 15)
        Me.lblSetPlateCost.TabIndex = 0
        Me.lblSetPlateCost.Text = "Enter the plate cost for this item (1-100)"
        Me.lblSetPlateCost.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ckFoodCostFromRecipe
        '
        Me.ckFoodCostFromRecipe.AutoSize = True
        Me.ckFoodCostFromRecipe.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckFoodCostFromRecipe.Location = New System.Drawing.Point(6, 68)
        Me.ckFoodCostFromRecipe.Name = "ckFoodCostFromRecipe"
        Me.ckFoodCostFromRecipe.Size = New System.Drawing.Size(271, 19)
        Me.ckFoodCostFromRecipe.TabIndex = 2
        Me.ckFoodCostFromRecipe.Text = "Get the food cost for this item from the recipe."
        Me.ckFoodCostFromRecipe.UseVisualStyleBackColor = True
        '
        'lblBatchMultiplierInfo
        '
        Me.lblBatchMultiplierInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBatchMultiplierInfo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatchMultiplierInfo.Location = New System.Drawing.Point(9, 432)
        Me.lblBatchMultiplierInfo.Name = "lblBatchMultiplierInfo"
        Me.lblBatchMultiplierInfo.Size = New System.Drawing.Size(491, 15)
        Me.lblBatchMultiplierInfo.TabIndex = 5
        Me.lblBatchMultiplierInfo.Text = "The batch multiplier is used for sub-recipes and yields."
        Me.lblBatchMultiplierInfo.Visible = False
        '
        'txtBatchMultiplier
        '
        Me.txtBatchMultiplier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtBatchMultiplier.Border.Class = "TextBoxBorder"
        Me.txtBatchMultiplier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtBatchMultiplier.Location = New System.Drawing.Point(9, 330)
        Me.txtBatchMultiplier.MaxLength = 8
        Me.txtBatchMultiplier.Name = "txtBatchMultiplier"
        Me.txtBatchMultiplier.Size = New System.Drawing.Size(491, 23)
        Me.txtBatchMultiplier.TabIndex = 4
        Me.txtBatchMultiplier.Visible = False
        '
        'lblBatchMultiplier
        '
        Me.lblBatchMultiplier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBatchMultiplier.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatchMultiplier.Location = New System.Drawing.Point(9, 356)
        Me.lblBatchMultiplier.Name = "lblBatchMultiplier"
        Me.lblBatchMultiplier.Size = New System.Drawing.Size(494, 15)
        Me.lblBatchMultiplier.TabIndex = 3
        Me.lblBatchMultiplier.Text = "Enter a batch multiplier"
        Me.lblBatchMultiplier.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBatchMultiplier.Visible = False
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(12, 262)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(494, 65)
        Me.lblErrorMessage.TabIndex = 2
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'grpFoodCoverPointOptions
        '
        Me.grpFoodCoverPointOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpFoodCoverPointOptions.Controls.Add(Me.txtPoints)
        Me.grpFoodCoverPointOptions.Controls.Add(Me.lblHowManyPointsDoesItemAdd)
        Me.grpFoodCoverPointOptions.Controls.Add(Me.txtCovers)
        Me.grpFoodCoverPointOptions.Controls.Add(Me.lblHowManyCoversDoesThisItemAddToCoverCount)
        Me.grpFoodCoverPointOptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpFoodCoverPointOptions.Location = New System.Drawing.Point(3, 109)
        Me.grpFoodCoverPointOptions.Name = "grpFoodCoverPointOptions"
        Me.grpFoodCoverPointOptions.Size = New System.Drawing.Size(503, 150)
        Me.grpFoodCoverPointOptions.TabIndex = 1
        Me.grpFoodCoverPointOptions.TabStop = False
        Me.grpFoodCoverPointOptions.Text = "Cover count and point options"
        '
        'txtPoints
        '
        Me.txtPoints.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtPoints.Border.Class = "TextBoxBorder"
        Me.txtPoints.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtPoints.Location = New System.Drawing.Point(6, 103)
        Me.txtPoints.MaxLength = 4
        Me.txtPoints.Name = "txtPoints"
        Me.txtPoints.Size = New System.Drawing.Size(491, 23)
        Me.txtPoints.TabIndex = 3
        '
        'lblHowManyPointsDoesItemAdd
        '
        Me.lblHowManyPointsDoesItemAdd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHowManyPointsDoesItemAdd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHowManyPointsDoesItemAdd.Location = New System.Drawing.Point(3, 85)
        Me.lblHowManyPointsDoesItemAdd.Name = "lblHowManyPointsDoesItemAdd"
        Me.lblHowManyPointsDoesItemAdd.Size = New System.Drawing.Size(491, 15)
        Me.lblHowManyPointsDoesItemAdd.TabIndex = 2
        Me.lblHowManyPointsDoesItemAdd.Text = "How many points does this item add to a patrons frequent dining points? (1-10)"
        Me.lblHowManyPointsDoesItemAdd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCovers
        '
        Me.txtCovers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtCovers.Border.Class = "TextBoxBorder"
        Me.txtCovers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtCovers.Location = New System.Drawing.Point(6, 39)
        Me.txtCovers.MaxLength = 0
        Me.txtCovers.Name = "txtCovers"
        Me.txtCovers.Size = New System.Drawing.Size(491, 23)
        Me.txtCovers.TabIndex = 1
        '
        'lblHowManyCoversDoesThisItemAddToCoverCount
        '
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Location = New System.Drawing.Point(3, 21)
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Name = "lblHowManyCoversDoesThisItemAddToCoverCount"
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Size = New System.Drawing.Size(488, 15)
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.TabIndex = 0
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Text = "How many covers does this item add to the cover count? (-10.0 through 10.0)"
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkHelpLink
        '
        Me.lnkHelpLink.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpLink.Location = New System.Drawing.Point(0, 400)
        Me.lnkHelpLink.Name = "lnkHelpLink"
        Me.lnkHelpLink.Size = New System.Drawing.Size(512, 15)
        Me.lnkHelpLink.TabIndex = 4
        Me.lnkHelpLink.TabStop = True
        Me.lnkHelpLink.Text = "More information"
        Me.lnkHelpLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ItemSelectAdvancedAdditionalOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblBatchMultiplierInfo)
        Me.Controls.Add(Me.txtBatchMultiplier)
        Me.Controls.Add(Me.lnkHelpLink)
        Me.Controls.Add(Me.grpFoodCoverPointOptions)
        Me.Controls.Add(Me.grpFoodOptions)
        Me.Controls.Add(Me.lblBatchMultiplier)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemSelectAdvancedAdditionalOptions"
        Me.Size = New System.Drawing.Size(512, 415)
        Me.grpFoodOptions.ResumeLayout(False)
        Me.grpFoodOptions.PerformLayout()
        Me.grpFoodCoverPointOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpFoodOptions As System.Windows.Forms.GroupBox
    Friend WithEvents txtFoodCost As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblSetPlateCost As System.Windows.Forms.Label
    Friend WithEvents ckFoodCostFromRecipe As System.Windows.Forms.CheckBox
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents grpFoodCoverPointOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lblBatchMultiplierInfo As System.Windows.Forms.Label
    Friend WithEvents txtBatchMultiplier As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblBatchMultiplier As System.Windows.Forms.Label
    Friend WithEvents txtPoints As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblHowManyPointsDoesItemAdd As System.Windows.Forms.Label
    Friend WithEvents txtCovers As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblHowManyCoversDoesThisItemAddToCoverCount As System.Windows.Forms.Label
    Friend WithEvents lnkHelpLink As System.Windows.Forms.LinkLabel

End Class
