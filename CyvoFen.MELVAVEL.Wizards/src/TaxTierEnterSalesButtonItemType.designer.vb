<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class TaxTierEnterSalesButtonItemType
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
        Me.dgvTaxMinor = New System.Windows.Forms.DataGridView
        Me.lblSelectMajorCategory = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblNote = New System.Windows.Forms.Label
        Me.cmbMajorCategory = New System.Windows.Forms.ComboBox
        Me.MajorId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MinorId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MinorNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MinorName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SalesButtonType = New TorreTo.Shell.Wizard.WizardComboBoxColumn
        CType(Me.dgvTaxMinor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvTaxMinor
        '
        Me.dgvTaxMinor.AllowUserToAddRows = False
        Me.dgvTaxMinor.AllowUserToDeleteRows = False
        Me.dgvTaxMinor.AllowUserToResizeRows = False
        Me.dgvTaxMinor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTaxMinor.BackgroundColor = System.Drawing.Color.White
        Me.dgvTaxMinor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvTaxMinor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTaxMinor.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MajorId, Me.MinorId, Me.MinorNumber, Me.MinorName, Me.SalesButtonType})
        Me.dgvTaxMinor.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvTaxMinor.Location = New System.Drawing.Point(6, 140)
        Me.dgvTaxMinor.Name = "dgvTaxMinor"
        Me.dgvTaxMinor.RowHeadersVisible = False
        Me.dgvTaxMinor.Size = New System.Drawing.Size(317, 150)
        Me.dgvTaxMinor.TabIndex = 3
        '
        'lblSelectMajorCategory
        '
        Me.lblSelectMajorCategory.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSelectMajorCategory.Location = New System.Drawing.Point(0, 0)
        Me.lblSelectMajorCategory.Name = "lblSelectMajorCategory"
        Me.lblSelectMajorCategory.Size = New System.Drawing.Size(323, 15)
        Me.lblSelectMajorCategory.TabIndex = 0
        Me.lblSelectMajorCategory.Text = "Select a major category"
        Me.lblSelectMajorCategory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(3, 60)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(320, 80)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Choose a major category from the drop down menu. A list of the minor categories w" & _
            "ill display in the menu below. Select each sales button type that applies to the " & _
            "minor category."
        '
        'lblNote
        '
        Me.lblNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNote.Location = New System.Drawing.Point(3, 302)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(320, 80)
        Me.lblNote.TabIndex = 4
        '
        'cmbMajorCategory
        '
        Me.cmbMajorCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMajorCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMajorCategory.FormattingEnabled = True
        Me.cmbMajorCategory.Location = New System.Drawing.Point(3, 18)
        Me.cmbMajorCategory.Name = "cmbMajorCategory"
        Me.cmbMajorCategory.Size = New System.Drawing.Size(320, 23)
        Me.cmbMajorCategory.TabIndex = 1
        '
        'MajorId
        '
        Me.MajorId.HeaderText = "MajorId"
        Me.MajorId.Name = "MajorId"
        Me.MajorId.ReadOnly = True
        Me.MajorId.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MajorId.Visible = False
        '
        'MinorId
        '
        Me.MinorId.HeaderText = "MinorId"
        Me.MinorId.Name = "MinorId"
        Me.MinorId.Visible = False
        '
        'MinorNumber
        '
        Me.MinorNumber.HeaderText = "MinorNumber"
        Me.MinorNumber.Name = "MinorNumber"
        Me.MinorNumber.Visible = False
        '
        'MinorName
        '
        Me.MinorName.FillWeight = 139.0863!
        Me.MinorName.HeaderText = "Name"
        Me.MinorName.Name = "MinorName"
        Me.MinorName.ReadOnly = True
        Me.MinorName.Width = 200
        '
        'SalesButtonType
        '
        Me.SalesButtonType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SalesButtonType.HeaderText = "Sales Button Type "
        Me.SalesButtonType.MaxDropDownItems = 50
        Me.SalesButtonType.Name = "SalesButtonItemType"
        Me.SalesButtonType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SalesButtonType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SalesButtonType.ToolTipText = "Select overridable tax"
        Me.SalesButtonType.Width = 200
        '
        'TaxTierEnterSalesButtonItemType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbMajorCategory)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.dgvTaxMinor)
        Me.Controls.Add(Me.lblSelectMajorCategory)
        Me.Controls.Add(Me.lblNote)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "TaxTierEnterSalesButtonItemType"
        Me.Size = New System.Drawing.Size(323, 406)
        CType(Me.dgvTaxMinor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvTaxMinor As System.Windows.Forms.DataGridView
    Friend WithEvents lblSelectMajorCategory As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents cmbMajorCategory As System.Windows.Forms.ComboBox
    Friend WithEvents MajorId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MinorId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MinorNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MinorName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SalesButtonType As System.Windows.Forms.DataGridViewComboBoxColumn
End Class
