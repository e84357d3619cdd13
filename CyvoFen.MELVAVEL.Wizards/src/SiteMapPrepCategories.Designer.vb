<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class SiteMapPrepCategories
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
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.dgvPrepCategories = New System.Windows.Forms.DataGridView()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblPrepCategories = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrepCategoryId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrepCategoryNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrepCategoryName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbSitePrepCategories = New TorreTo.Shell.Wizard.WizardComboBoxColumn()
        Me.SitePrepCategoriesHidden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvPrepCategories, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 230)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(311, 50)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 295)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(317, 15)
        Me.lnkHelp.TabIndex = 4
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "What are preperation categories?"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvPrepCategories
        '
        Me.dgvPrepCategories.AllowUserToAddRows = False
        Me.dgvPrepCategories.AllowUserToDeleteRows = False
        Me.dgvPrepCategories.AllowUserToResizeColumns = False
        Me.dgvPrepCategories.AllowUserToResizeRows = False
        Me.dgvPrepCategories.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPrepCategories.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPrepCategories.BackgroundColor = System.Drawing.Color.White
        Me.dgvPrepCategories.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPrepCategories.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPrepCategories.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PrepCategoryId, Me.PrepCategoryNumber, Me.PrepCategoryName, Me.cmbSitePrepCategories, Me.SitePrepCategoriesHidden})
        Me.dgvPrepCategories.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvPrepCategories.Location = New System.Drawing.Point(3, 18)
        Me.dgvPrepCategories.Name = "dgvPrepCategories"
        Me.dgvPrepCategories.Size = New System.Drawing.Size(311, 150)
        Me.dgvPrepCategories.TabIndex = 1
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDescription.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblDescription.Location = New System.Drawing.Point(3, 180)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(311, 50)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Prep category mapping."
        '
        'lblPrepCategories
        '
        Me.lblPrepCategories.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPrepCategories.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrepCategories.Location = New System.Drawing.Point(0, 0)
        Me.lblPrepCategories.Name = "lblPrepCategories"
        Me.lblPrepCategories.Size = New System.Drawing.Size(317, 15)
        Me.lblPrepCategories.TabIndex = 0
        Me.lblPrepCategories.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.HeaderText = "Number"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 3
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Visible = False
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Concept Prep Category"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 135
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.HeaderText = "Concept Prep Category"
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DataGridViewComboBoxColumn1.Width = 135
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Site Prep Categories Hidden"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 77
        '
        'PrepCategoryId
        '
        Me.PrepCategoryId.HeaderText = "PrepCategoryId"
        Me.PrepCategoryId.Name = "PrepCategoryId"
        Me.PrepCategoryId.ReadOnly = True
        Me.PrepCategoryId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PrepCategoryId.Visible = False
        '
        'PrepCategoryNumber
        '
        Me.PrepCategoryNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.PrepCategoryNumber.HeaderText = "#"
        Me.PrepCategoryNumber.MaxInputLength = 3
        Me.PrepCategoryNumber.Name = "PrepCategoryNumber"
        Me.PrepCategoryNumber.ReadOnly = True
        Me.PrepCategoryNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.PrepCategoryNumber.Width = 39
        '
        'PrepCategoryName
        '
        Me.PrepCategoryName.HeaderText = "Concept Prep Category"
        Me.PrepCategoryName.Name = "PrepCategoryName"
        Me.PrepCategoryName.ReadOnly = True
        Me.PrepCategoryName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'cmbSitePrepCategories
        '
        Me.cmbSitePrepCategories.HeaderText = "Site Prep Category"
        Me.cmbSitePrepCategories.Name = "cmbSitePrepCategories"
        Me.cmbSitePrepCategories.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'SitePrepCategoriesHidden
        '
        Me.SitePrepCategoriesHidden.HeaderText = "Site Prep Categories Hidden"
        Me.SitePrepCategoriesHidden.Name = "SitePrepCategoriesHidden"
        Me.SitePrepCategoriesHidden.ReadOnly = True
        Me.SitePrepCategoriesHidden.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.SitePrepCategoriesHidden.Visible = False
        '
        'SiteMapPrepCategories
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.dgvPrepCategories)
        Me.Controls.Add(Me.lblPrepCategories)
        Me.Controls.Add(Me.lblDescription)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SiteMapPrepCategories"
        Me.Size = New System.Drawing.Size(317, 310)
        CType(Me.dgvPrepCategories, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents dgvPrepCategories As System.Windows.Forms.DataGridView
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblPrepCategories As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrepCategoryId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrepCategoryNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrepCategoryName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbSitePrepCategories As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents SitePrepCategoriesHidden As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
