<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaxTierSiteSubscription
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
        Me.lblSiteTaxTier = New System.Windows.Forms.Label()
        Me.dgvSites = New System.Windows.Forms.DataGridView()
        Me.SiteNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SiteName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboTaxTier = New TorreTo.Shell.Wizard.WizardComboBoxColumn()
        Me.lblDescriptionInformation = New System.Windows.Forms.Label()
        CType(Me.dgvSites, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 230)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(291, 50)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lblSiteTaxTier
        '
        Me.lblSiteTaxTier.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSiteTaxTier.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteTaxTier.Location = New System.Drawing.Point(0, 0)
        Me.lblSiteTaxTier.Name = "lblSiteTaxTier"
        Me.lblSiteTaxTier.Size = New System.Drawing.Size(307, 15)
        Me.lblSiteTaxTier.TabIndex = 0
        Me.lblSiteTaxTier.Text = "{Set at Runtime}"
        Me.lblSiteTaxTier.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvSites
        '
        Me.dgvSites.AllowUserToAddRows = False
        Me.dgvSites.AllowUserToDeleteRows = False
        Me.dgvSites.AllowUserToResizeRows = False
        Me.dgvSites.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSites.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSites.BackgroundColor = System.Drawing.Color.White
        Me.dgvSites.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvSites.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSites.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SiteNumber, Me.SiteName, Me.cboTaxTier})
        Me.dgvSites.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvSites.Location = New System.Drawing.Point(3, 18)
        Me.dgvSites.MultiSelect = False
        Me.dgvSites.Name = "dgvSites"
        Me.dgvSites.RowHeadersVisible = False
        Me.dgvSites.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSites.Size = New System.Drawing.Size(291, 150)
        Me.dgvSites.TabIndex = 1
        '
        'SiteNumber
        '
        Me.SiteNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.SiteNumber.FillWeight = 60.9137!
        Me.SiteNumber.HeaderText = "Number"
        Me.SiteNumber.Name = "SiteNumber"
        Me.SiteNumber.ReadOnly = True
        Me.SiteNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SiteNumber.Visible = False
        '
        'SiteName
        '
        Me.SiteName.FillWeight = 139.0863!
        Me.SiteName.HeaderText = "Site Name"
        Me.SiteName.Name = "SiteName"
        Me.SiteName.ReadOnly = True
        '
        'cboTaxTier
        '
        Me.cboTaxTier.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboTaxTier.HeaderText = "Tax Tier "
        Me.cboTaxTier.MaxDropDownItems = 50
        Me.cboTaxTier.Name = "cboTaxTier"
        Me.cboTaxTier.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cboTaxTier.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.cboTaxTier.ToolTipText = "Select Tax Tier for each Site."
        '
        'lblDescriptionInformation
        '
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 180)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(291, 50)
        Me.lblDescriptionInformation.TabIndex = 2
        Me.lblDescriptionInformation.Text = "{Set at Runtime}"
        '
        'TaxTierSiteSubscription
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblSiteTaxTier)
        Me.Controls.Add(Me.dgvSites)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "TaxTierSiteSubscription"
        Me.Size = New System.Drawing.Size(307, 325)
        CType(Me.dgvSites, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblSiteTaxTier As System.Windows.Forms.Label
    Friend WithEvents dgvSites As System.Windows.Forms.DataGridView
    Friend WithEvents SiteNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboTaxTier As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label
End Class
