<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConceptEnterMinorCategories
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConceptEnterMinorCategories))
        Me.lblMajorCategory = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblMinorCategory = New System.Windows.Forms.Label
        Me.dgvMinorCategories = New System.Windows.Forms.DataGridView
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.cmbMajorCategory = New System.Windows.Forms.ComboBox
        Me.clmnMinorCategoryNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnMinorName = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgvMinorCategories, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMajorCategory
        '
        Me.lblMajorCategory.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMajorCategory.Location = New System.Drawing.Point(0, 0)
        Me.lblMajorCategory.Name = "lblMajorCategory"
        Me.lblMajorCategory.Size = New System.Drawing.Size(300, 15)
        Me.lblMajorCategory.TabIndex = 0
        Me.lblMajorCategory.Text = "Select a major category"
        Me.lblMajorCategory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(3, 236)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(294, 50)
        Me.lblDescription.TabIndex = 4
        Me.lblDescription.Text = resources.GetString("lblDescription.Text")
        '
        'lblMinorCategory
        '
        Me.lblMinorCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMinorCategory.Location = New System.Drawing.Point(0, 44)
        Me.lblMinorCategory.Name = "lblMinorCategory"
        Me.lblMinorCategory.Size = New System.Drawing.Size(300, 15)
        Me.lblMinorCategory.TabIndex = 2
        Me.lblMinorCategory.Text = "Add minor categories"
        Me.lblMinorCategory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvMinorCategories
        '
        Me.dgvMinorCategories.AllowUserToResizeColumns = False
        Me.dgvMinorCategories.AllowUserToResizeRows = False
        Me.dgvMinorCategories.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMinorCategories.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvMinorCategories.BackgroundColor = System.Drawing.Color.White
        Me.dgvMinorCategories.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvMinorCategories.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMinorCategories.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnMinorCategoryNumber, Me.clmnMinorName})
        Me.dgvMinorCategories.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvMinorCategories.Location = New System.Drawing.Point(3, 62)
        Me.dgvMinorCategories.Name = "dgvMinorCategories"
        Me.dgvMinorCategories.Size = New System.Drawing.Size(294, 171)
        Me.dgvMinorCategories.TabIndex = 3
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 358)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(300, 15)
        Me.lnkHelp.TabIndex = 6
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "Show me"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 286)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(294, 50)
        Me.lblErrorMessage.TabIndex = 5
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'cmbMajorCategory
        '
        Me.cmbMajorCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMajorCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMajorCategory.FormattingEnabled = True
        Me.cmbMajorCategory.Location = New System.Drawing.Point(3, 18)
        Me.cmbMajorCategory.Name = "cmbMajorCategory"
        Me.cmbMajorCategory.Size = New System.Drawing.Size(294, 23)
        Me.cmbMajorCategory.TabIndex = 1
        '
        'clmnMinorCategoryNumber
        '
        Me.clmnMinorCategoryNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.clmnMinorCategoryNumber.FillWeight = 13.93765!
        Me.clmnMinorCategoryNumber.HeaderText = "#"
        Me.clmnMinorCategoryNumber.MaxInputLength = 3
        Me.clmnMinorCategoryNumber.Name = "clmnMinorCategoryNumber"
        Me.clmnMinorCategoryNumber.ReadOnly = True
        Me.clmnMinorCategoryNumber.Width = 39
        '
        'clmnMinorName
        '
        Me.clmnMinorName.FillWeight = 246.0811!
        Me.clmnMinorName.HeaderText = "Name"
        Me.clmnMinorName.Name = "clmnMinorName"
        '
        'ConceptEnterMinorCategories
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbMajorCategory)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.dgvMinorCategories)
        Me.Controls.Add(Me.lblMajorCategory)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblMinorCategory)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConceptEnterMinorCategories"
        Me.Size = New System.Drawing.Size(300, 373)
        CType(Me.dgvMinorCategories, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMajorCategory As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblMinorCategory As System.Windows.Forms.Label
    Friend WithEvents dgvMinorCategories As System.Windows.Forms.DataGridView
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents cmbMajorCategory As System.Windows.Forms.ComboBox
    Friend WithEvents clmnMinorCategoryNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnMinorName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
