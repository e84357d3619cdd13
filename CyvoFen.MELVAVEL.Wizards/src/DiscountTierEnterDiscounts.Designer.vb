<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class DiscountTierEnterDiscounts
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'Wizard overrides dispose to clean up the component list.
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

    'Required by the Wizard Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  Do not modify it
    ' using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvDiscountMinor = New System.Windows.Forms.DataGridView()
        Me.lblSelectMajorCategory = New System.Windows.Forms.Label()
        Me.lblDescriptionInformation = New System.Windows.Forms.Label()
        Me.cmbMajorCategory = New System.Windows.Forms.ComboBox()
        CType(Me.dgvDiscountMinor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvDiscountMinor
        '
        Me.dgvDiscountMinor.AllowUserToAddRows = False
        Me.dgvDiscountMinor.AllowUserToDeleteRows = False
        Me.dgvDiscountMinor.AllowUserToResizeRows = False
        Me.dgvDiscountMinor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDiscountMinor.BackgroundColor = System.Drawing.Color.White
        Me.dgvDiscountMinor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvDiscountMinor.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgvDiscountMinor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDiscountMinor.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvDiscountMinor.Location = New System.Drawing.Point(3, 140)
        Me.dgvDiscountMinor.Name = "dgvDiscountMinor"
        Me.dgvDiscountMinor.RowHeadersVisible = False
        Me.dgvDiscountMinor.Size = New System.Drawing.Size(359, 150)
        Me.dgvDiscountMinor.TabIndex = 3
        '
        'lblSelectMajorCategory
        '
        Me.lblSelectMajorCategory.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSelectMajorCategory.Location = New System.Drawing.Point(0, 0)
        Me.lblSelectMajorCategory.Name = "lblSelectMajorCategory"
        Me.lblSelectMajorCategory.Size = New System.Drawing.Size(365, 15)
        Me.lblSelectMajorCategory.TabIndex = 0
        Me.lblSelectMajorCategory.Text = "Select a major category"
        Me.lblSelectMajorCategory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescriptionInformation
        '
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 60)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(359, 80)
        Me.lblDescriptionInformation.TabIndex = 2
        Me.lblDescriptionInformation.Text = "Choose a major category from the drop down menu. A list of the minor categories " & _
            "will display in the menu below. Select each discount that applies to the minor c" & _
            "ategory."
        '
        'cmbMajorCategory
        '
        Me.cmbMajorCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMajorCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMajorCategory.FormattingEnabled = True
        Me.cmbMajorCategory.Location = New System.Drawing.Point(3, 18)
        Me.cmbMajorCategory.Name = "cmbMajorCategory"
        Me.cmbMajorCategory.Size = New System.Drawing.Size(359, 23)
        Me.cmbMajorCategory.TabIndex = 1
        '
        'DiscountTierEnterDiscounts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbMajorCategory)
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.dgvDiscountMinor)
        Me.Controls.Add(Me.lblSelectMajorCategory)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DiscountTierEnterDiscounts"
        Me.Size = New System.Drawing.Size(365, 321)
        CType(Me.dgvDiscountMinor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvDiscountMinor As System.Windows.Forms.DataGridView
    Friend WithEvents lblSelectMajorCategory As System.Windows.Forms.Label
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label
    Friend WithEvents cmbMajorCategory As System.Windows.Forms.ComboBox

End Class
