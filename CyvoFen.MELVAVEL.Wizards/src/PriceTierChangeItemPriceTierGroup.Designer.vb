<System.ComponentModel.ToolboxItem(False)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriceTierChangeItemPriceTierGroup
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
        Me.lblMajorCategoryName = New System.Windows.Forms.Label()
        Me.lblMinorCategoryName = New System.Windows.Forms.Label()
        Me.cmbMajorCategory = New System.Windows.Forms.ComboBox()
        Me.cmbMinorCategory = New System.Windows.Forms.ComboBox()
        Me.cmdSaveChangesYes = New TorreTo.Shell.CommandButton()
        Me.dgvPriceTierGroupAssignments = New System.Windows.Forms.DataGridView()
        Me.clmnNewPriceTier = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnSourcePriceTier = New TorreTo.Shell.Wizard.WizardComboBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.pgUpdatingItems = New System.Windows.Forms.ProgressBar()
        Me.bwMakeChanges = New System.ComponentModel.BackgroundWorker()
        CType(Me.dgvPriceTierGroupAssignments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMajorCategoryName
        '
        Me.lblMajorCategoryName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMajorCategoryName.Location = New System.Drawing.Point(3, 0)
        Me.lblMajorCategoryName.Name = "lblMajorCategoryName"
        Me.lblMajorCategoryName.Size = New System.Drawing.Size(452, 15)
        Me.lblMajorCategoryName.TabIndex = 8
        Me.lblMajorCategoryName.Text = "Major category name"
        '
        'lblMinorCategoryName
        '
        Me.lblMinorCategoryName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMinorCategoryName.Location = New System.Drawing.Point(3, 55)
        Me.lblMinorCategoryName.Name = "lblMinorCategoryName"
        Me.lblMinorCategoryName.Size = New System.Drawing.Size(452, 15)
        Me.lblMinorCategoryName.TabIndex = 9
        Me.lblMinorCategoryName.Text = "Minor category name"
        '
        'cmbMajorCategory
        '
        Me.cmbMajorCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMajorCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMajorCategory.FormattingEnabled = True
        Me.cmbMajorCategory.Location = New System.Drawing.Point(3, 19)
        Me.cmbMajorCategory.Name = "cmbMajorCategory"
        Me.cmbMajorCategory.Size = New System.Drawing.Size(449, 23)
        Me.cmbMajorCategory.TabIndex = 10
        '
        'cmbMinorCategory
        '
        Me.cmbMinorCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMinorCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMinorCategory.FormattingEnabled = True
        Me.cmbMinorCategory.Location = New System.Drawing.Point(3, 73)
        Me.cmbMinorCategory.Name = "cmbMinorCategory"
        Me.cmbMinorCategory.Size = New System.Drawing.Size(449, 23)
        Me.cmbMinorCategory.TabIndex = 11
        '
        'cmdSaveChangesYes
        '
        Me.cmdSaveChangesYes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveChangesYes.BackColor = System.Drawing.Color.White
        Me.cmdSaveChangesYes.ClickImage = Nothing
        Me.cmdSaveChangesYes.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSaveChangesYes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSaveChangesYes.Image = Nothing
        Me.cmdSaveChangesYes.Location = New System.Drawing.Point(6, 272)
        Me.cmdSaveChangesYes.Name = "cmdSaveChangesYes"
        Me.cmdSaveChangesYes.Size = New System.Drawing.Size(446, 64)
        Me.cmdSaveChangesYes.StretchToFit = True
        Me.cmdSaveChangesYes.TabIndex = 12
        Me.cmdSaveChangesYes.Text = "Yes, I want to save the new price tier group assignments"
        '
        'dgvPriceTierGroupAssignments
        '
        Me.dgvPriceTierGroupAssignments.AllowUserToAddRows = False
        Me.dgvPriceTierGroupAssignments.AllowUserToDeleteRows = False
        Me.dgvPriceTierGroupAssignments.AllowUserToResizeRows = False
        Me.dgvPriceTierGroupAssignments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPriceTierGroupAssignments.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPriceTierGroupAssignments.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvPriceTierGroupAssignments.BackgroundColor = System.Drawing.Color.White
        Me.dgvPriceTierGroupAssignments.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPriceTierGroupAssignments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPriceTierGroupAssignments.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnNewPriceTier, Me.clmnSourcePriceTier})
        Me.dgvPriceTierGroupAssignments.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvPriceTierGroupAssignments.Location = New System.Drawing.Point(3, 102)
        Me.dgvPriceTierGroupAssignments.MultiSelect = False
        Me.dgvPriceTierGroupAssignments.Name = "dgvPriceTierGroupAssignments"
        Me.dgvPriceTierGroupAssignments.RowHeadersVisible = False
        Me.dgvPriceTierGroupAssignments.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPriceTierGroupAssignments.Size = New System.Drawing.Size(449, 125)
        Me.dgvPriceTierGroupAssignments.TabIndex = 13
        '
        'clmnNewPriceTier
        '
        Me.clmnNewPriceTier.HeaderText = "New Price Tier"
        Me.clmnNewPriceTier.Name = "clmnNewPriceTier"
        Me.clmnNewPriceTier.ReadOnly = True
        '
        'clmnSourcePriceTier
        '
        Me.clmnSourcePriceTier.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.clmnSourcePriceTier.HeaderText = "Source Price Tier"
        Me.clmnSourcePriceTier.Name = "clmnSourcePriceTier"
        Me.clmnSourcePriceTier.ToolTipText = "Select the price tier to copy prices from into the new price tier (optional)."
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "New Price Tier"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.HeaderText = "Source Price Tier"
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        '
        'pgUpdatingItems
        '
        Me.pgUpdatingItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgUpdatingItems.Location = New System.Drawing.Point(6, 233)
        Me.pgUpdatingItems.MarqueeAnimationSpeed = 10
        Me.pgUpdatingItems.Name = "pgUpdatingItems"
        Me.pgUpdatingItems.Size = New System.Drawing.Size(446, 33)
        Me.pgUpdatingItems.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pgUpdatingItems.TabIndex = 14
        Me.pgUpdatingItems.Visible = False
        '
        'bwMakeChanges
        '
        '
        'PriceTierChangeItemPriceTierGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.pgUpdatingItems)
        Me.Controls.Add(Me.dgvPriceTierGroupAssignments)
        Me.Controls.Add(Me.cmdSaveChangesYes)
        Me.Controls.Add(Me.cmbMinorCategory)
        Me.Controls.Add(Me.cmbMajorCategory)
        Me.Controls.Add(Me.lblMinorCategoryName)
        Me.Controls.Add(Me.lblMajorCategoryName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PriceTierChangeItemPriceTierGroup"
        Me.Size = New System.Drawing.Size(458, 339)
        CType(Me.dgvPriceTierGroupAssignments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMajorCategoryName As System.Windows.Forms.Label
    Friend WithEvents lblMinorCategoryName As System.Windows.Forms.Label
    Friend WithEvents cmbMajorCategory As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMinorCategory As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSaveChangesYes As TorreTo.Shell.CommandButton
    Friend WithEvents dgvPriceTierGroupAssignments As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents clmnNewPriceTier As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnSourcePriceTier As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents pgUpdatingItems As System.Windows.Forms.ProgressBar
    Friend WithEvents bwMakeChanges As System.ComponentModel.BackgroundWorker

End Class
