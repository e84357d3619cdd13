<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CouponSelectMinorCategories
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
        Me.clmnActive = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.cmdChangeSettings = New TorreTo.Shell.CommandButton
        Me.lblQualifierGroup = New System.Windows.Forms.Label
        Me.dgvMinorCategories = New System.Windows.Forms.DataGridView
        Me.clmnMinorName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblMinorCategory = New System.Windows.Forms.Label
        Me.lblMajorCategory = New System.Windows.Forms.Label
        Me.cmbQualifierGroup = New System.Windows.Forms.ComboBox
        Me.cmbMajorCategory = New System.Windows.Forms.ComboBox
        CType(Me.dgvMinorCategories, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'clmnActive
        '
        Me.clmnActive.HeaderText = "Active"
        Me.clmnActive.Name = "clmnActive"
        '
        'cmdChangeSettings
        '
        Me.cmdChangeSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChangeSettings.BackColor = System.Drawing.Color.White
        Me.cmdChangeSettings.ClickImage = Nothing
        Me.cmdChangeSettings.Description = "I want to select the buttons that will qualify for this coupon based on screens." & _
            ""
        Me.cmdChangeSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangeSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangeSettings.Image = Nothing
        Me.cmdChangeSettings.Location = New System.Drawing.Point(3, 281)
        Me.cmdChangeSettings.Name = "cmdChangeSettings"
        Me.cmdChangeSettings.Size = New System.Drawing.Size(384, 64)
        Me.cmdChangeSettings.StretchToFit = True
        Me.cmdChangeSettings.TabIndex = 6
        Me.cmdChangeSettings.Text = "Switch to selecting buttons by screen"
        '
        'lblQualifierGroup
        '
        Me.lblQualifierGroup.Location = New System.Drawing.Point(0, 45)
        Me.lblQualifierGroup.Name = "lblQualifierGroup"
        Me.lblQualifierGroup.Size = New System.Drawing.Size(387, 15)
        Me.lblQualifierGroup.TabIndex = 2
        Me.lblQualifierGroup.Text = "Select a coupon qualifier group"
        Me.lblQualifierGroup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvMinorCategories
        '
        Me.dgvMinorCategories.AllowUserToAddRows = False
        Me.dgvMinorCategories.AllowUserToDeleteRows = False
        Me.dgvMinorCategories.AllowUserToResizeRows = False
        Me.dgvMinorCategories.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMinorCategories.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvMinorCategories.BackgroundColor = System.Drawing.Color.White
        Me.dgvMinorCategories.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvMinorCategories.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMinorCategories.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnMinorName, Me.clmnActive})
        Me.dgvMinorCategories.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvMinorCategories.Location = New System.Drawing.Point(3, 118)
        Me.dgvMinorCategories.Name = "dgvMinorCategories"
        Me.dgvMinorCategories.RowHeadersVisible = False
        Me.dgvMinorCategories.Size = New System.Drawing.Size(384, 150)
        Me.dgvMinorCategories.TabIndex = 5
        '
        'clmnMinorName
        '
        Me.clmnMinorName.FillWeight = 139.0863!
        Me.clmnMinorName.HeaderText = "Name"
        Me.clmnMinorName.Name = "clmnMinorName"
        Me.clmnMinorName.ReadOnly = True
        '
        'lblMinorCategory
        '
        Me.lblMinorCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMinorCategory.Location = New System.Drawing.Point(0, 100)
        Me.lblMinorCategory.Name = "lblMinorCategory"
        Me.lblMinorCategory.Size = New System.Drawing.Size(387, 15)
        Me.lblMinorCategory.TabIndex = 4
        Me.lblMinorCategory.Text = "Activate minor categories"
        Me.lblMinorCategory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMajorCategory
        '
        Me.lblMajorCategory.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMajorCategory.Location = New System.Drawing.Point(0, 0)
        Me.lblMajorCategory.Name = "lblMajorCategory"
        Me.lblMajorCategory.Size = New System.Drawing.Size(390, 15)
        Me.lblMajorCategory.TabIndex = 0
        Me.lblMajorCategory.Text = "Select a major category"
        Me.lblMajorCategory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbQualifierGroup
        '
        Me.cmbQualifierGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbQualifierGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbQualifierGroup.FormattingEnabled = True
        Me.cmbQualifierGroup.Location = New System.Drawing.Point(3, 63)
        Me.cmbQualifierGroup.Name = "cmbQualifierGroup"
        Me.cmbQualifierGroup.Size = New System.Drawing.Size(384, 23)
        Me.cmbQualifierGroup.TabIndex = 3
        '
        'cmbMajorCategory
        '
        Me.cmbMajorCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMajorCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMajorCategory.FormattingEnabled = True
        Me.cmbMajorCategory.Location = New System.Drawing.Point(3, 18)
        Me.cmbMajorCategory.Name = "cmbMajorCategory"
        Me.cmbMajorCategory.Size = New System.Drawing.Size(384, 23)
        Me.cmbMajorCategory.TabIndex = 1
        '
        'CouponSelectMinorCategories
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbMajorCategory)
        Me.Controls.Add(Me.cmbQualifierGroup)
        Me.Controls.Add(Me.cmdChangeSettings)
        Me.Controls.Add(Me.lblQualifierGroup)
        Me.Controls.Add(Me.dgvMinorCategories)
        Me.Controls.Add(Me.lblMinorCategory)
        Me.Controls.Add(Me.lblMajorCategory)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponSelectMinorCategories"
        Me.Size = New System.Drawing.Size(390, 348)
        CType(Me.dgvMinorCategories, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents clmnActive As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cmdChangeSettings As TorreTo.Shell.CommandButton
    Friend WithEvents lblQualifierGroup As System.Windows.Forms.Label
    Friend WithEvents dgvMinorCategories As System.Windows.Forms.DataGridView
    Friend WithEvents clmnMinorName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblMinorCategory As System.Windows.Forms.Label
    Friend WithEvents lblMajorCategory As System.Windows.Forms.Label
    Friend WithEvents cmbQualifierGroup As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMajorCategory As System.Windows.Forms.ComboBox

End Class
