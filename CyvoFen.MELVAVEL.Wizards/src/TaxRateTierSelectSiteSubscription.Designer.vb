<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class TaxRateTierSelectSiteSubscription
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
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.lblSiteTaxRateTier = New System.Windows.Forms.Label
        Me.dgvSites = New System.Windows.Forms.DataGridView
        Me.lblDescriptionInformation = New System.Windows.Forms.Label
        Me.SiteID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SiteNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SiteName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cboTaxRateTier = New TorreTo.Shell.Wizard.WizardComboBoxColumn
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
        'lblSiteTaxRateTier
        '
        Me.lblSiteTaxRateTier.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSiteTaxRateTier.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteTaxRateTier.Location = New System.Drawing.Point(0, 0)
        Me.lblSiteTaxRateTier.Name = "lblSiteTaxRateTier"
        Me.lblSiteTaxRateTier.Size = New System.Drawing.Size(307, 15)
        Me.lblSiteTaxRateTier.TabIndex = 0
        Me.lblSiteTaxRateTier.Text = "{Set at Runtime}"
        Me.lblSiteTaxRateTier.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.dgvSites.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SiteID, Me.SiteNumber, Me.SiteName, Me.cboTaxRateTier})
        Me.dgvSites.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvSites.Location = New System.Drawing.Point(3, 18)
        Me.dgvSites.MultiSelect = False
        Me.dgvSites.Name = "dgvSites"
        Me.dgvSites.RowHeadersVisible = False
        Me.dgvSites.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSites.Size = New System.Drawing.Size(291, 150)
        Me.dgvSites.TabIndex = 1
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
        'SiteID
        '
        Me.SiteID.HeaderText = "Site ID"
        Me.SiteID.Name = "SiteID"
        Me.SiteID.Visible = False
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
        'cboTaxRateTier
        '
        Me.cboTaxRateTier.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboTaxRateTier.HeaderText = "Tax Rate Tier "
        Me.cboTaxRateTier.MaxDropDownItems = 50
        Me.cboTaxRateTier.Name = "cboTaxRateTier"
        Me.cboTaxRateTier.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cboTaxRateTier.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.cboTaxRateTier.ToolTipText = "Select Tax Rate Tier for each Site."
        '
        'TaxRateTierSelectSiteSubscription
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblSiteTaxRateTier)
        Me.Controls.Add(Me.dgvSites)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "TaxRateTierSelectSiteSubscription"
        Me.Size = New System.Drawing.Size(307, 325)
        CType(Me.dgvSites, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblSiteTaxRateTier As System.Windows.Forms.Label
    Friend WithEvents dgvSites As System.Windows.Forms.DataGridView
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label
    Friend WithEvents SiteID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboTaxRateTier As System.Windows.Forms.DataGridViewComboBoxColumn

End Class
