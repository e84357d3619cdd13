<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaxTierEnterMinorCategoryTaxes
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
        Me.linkHowAreMyItemsAffected = New System.Windows.Forms.LinkLabel()
        Me.dgvTaxMinor = New System.Windows.Forms.DataGridView()
        Me.lblSelectMajorCategory = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.cmbMajorCategory = New System.Windows.Forms.ComboBox()
        Me.cboSalesButtonType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        CType(Me.dgvTaxMinor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'linkHowAreMyItemsAffected
        '
        Me.linkHowAreMyItemsAffected.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkHowAreMyItemsAffected.Location = New System.Drawing.Point(0, 391)
        Me.linkHowAreMyItemsAffected.Name = "linkHowAreMyItemsAffected"
        Me.linkHowAreMyItemsAffected.Size = New System.Drawing.Size(323, 15)
        Me.linkHowAreMyItemsAffected.TabIndex = 5
        Me.linkHowAreMyItemsAffected.TabStop = True
        Me.linkHowAreMyItemsAffected.Text = "How do these rules affect my items?"
        Me.linkHowAreMyItemsAffected.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvTaxMinor
        '
        Me.dgvTaxMinor.AllowUserToAddRows = False
        Me.dgvTaxMinor.AllowUserToDeleteRows = False
        Me.dgvTaxMinor.AllowUserToResizeRows = False
        Me.dgvTaxMinor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvTaxMinor.BackgroundColor = System.Drawing.Color.White
        Me.dgvTaxMinor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvTaxMinor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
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
            "ill display in the menu below. Select each tax type that applies to the minor ca" & _
            "tegory."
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
        'cboSalesButtonType
        '
        Me.cboSalesButtonType.Name = "cboSalesButtonType"
        '
        'TaxTierEnterMinorCategoryTaxes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbMajorCategory)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.linkHowAreMyItemsAffected)
        Me.Controls.Add(Me.dgvTaxMinor)
        Me.Controls.Add(Me.lblSelectMajorCategory)
        Me.Controls.Add(Me.lblNote)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "TaxTierEnterMinorCategoryTaxes"
        Me.Size = New System.Drawing.Size(323, 406)
        CType(Me.dgvTaxMinor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents linkHowAreMyItemsAffected As System.Windows.Forms.LinkLabel
    Friend WithEvents dgvTaxMinor As System.Windows.Forms.DataGridView
    Friend WithEvents lblSelectMajorCategory As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents cmbMajorCategory As System.Windows.Forms.ComboBox
    Friend WithEvents cboSalesButtonType As System.Windows.Forms.DataGridViewComboBoxColumn
End Class
