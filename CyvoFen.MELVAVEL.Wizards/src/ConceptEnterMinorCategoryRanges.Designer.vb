<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConceptEnterMinorCategoryRanges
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
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblMinorRanges = New System.Windows.Forms.Label
        Me.lblMajorCategory = New System.Windows.Forms.Label
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.dgvMinorRanges = New System.Windows.Forms.DataGridView
        Me.MinorName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.InventoryStart = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.InventoryEnd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.cmbMajorCategory = New System.Windows.Forms.ComboBox
        CType(Me.dgvMinorRanges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(3, 250)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(388, 50)
        Me.lblDescription.TabIndex = 4
        Me.lblDescription.Text = "These inventory number ranges will be enforced when users add a new item that bel" & _
            "ongs to these minor categories."
        '
        'lblMinorRanges
        '
        Me.lblMinorRanges.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMinorRanges.Location = New System.Drawing.Point(0, 59)
        Me.lblMinorRanges.Name = "lblMinorRanges"
        Me.lblMinorRanges.Size = New System.Drawing.Size(391, 15)
        Me.lblMinorRanges.TabIndex = 2
        Me.lblMinorRanges.Text = "Set the starting and ending item numbers for each minor category"
        Me.lblMinorRanges.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMajorCategory
        '
        Me.lblMajorCategory.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMajorCategory.Location = New System.Drawing.Point(0, 0)
        Me.lblMajorCategory.Name = "lblMajorCategory"
        Me.lblMajorCategory.Size = New System.Drawing.Size(394, 15)
        Me.lblMajorCategory.TabIndex = 0
        Me.lblMajorCategory.Text = "Select a major category"
        Me.lblMajorCategory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 355)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(394, 15)
        Me.lnkHelp.TabIndex = 6
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "Show me an example?"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvMinorRanges
        '
        Me.dgvMinorRanges.AllowUserToAddRows = False
        Me.dgvMinorRanges.AllowUserToDeleteRows = False
        Me.dgvMinorRanges.AllowUserToResizeRows = False
        Me.dgvMinorRanges.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMinorRanges.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvMinorRanges.BackgroundColor = System.Drawing.Color.White
        Me.dgvMinorRanges.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvMinorRanges.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMinorRanges.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MinorName, Me.InventoryStart, Me.InventoryEnd})
        Me.dgvMinorRanges.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvMinorRanges.Location = New System.Drawing.Point(3, 77)
        Me.dgvMinorRanges.Name = "dgvMinorRanges"
        Me.dgvMinorRanges.RowHeadersVisible = False
        Me.dgvMinorRanges.Size = New System.Drawing.Size(388, 150)
        Me.dgvMinorRanges.TabIndex = 3
        '
        'MinorName
        '
        Me.MinorName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.MinorName.HeaderText = "Minor"
        Me.MinorName.Name = "MinorName"
        '
        'InventoryStart
        '
        Me.InventoryStart.HeaderText = "Starting # (1)"
        Me.InventoryStart.Name = "InventoryStart"
        '
        'InventoryEnd
        '
        Me.InventoryEnd.HeaderText = "Ending #"
        Me.InventoryEnd.Name = "InventoryEnd"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 300)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(388, 50)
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
        Me.cmbMajorCategory.Size = New System.Drawing.Size(388, 23)
        Me.cmbMajorCategory.TabIndex = 1
        '
        'ConceptEnterMinorCategoryRanges
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbMajorCategory)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.dgvMinorRanges)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblMinorRanges)
        Me.Controls.Add(Me.lblMajorCategory)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConceptEnterMinorCategoryRanges"
        Me.Size = New System.Drawing.Size(394, 370)
        CType(Me.dgvMinorRanges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblMinorRanges As System.Windows.Forms.Label
    Friend WithEvents lblMajorCategory As System.Windows.Forms.Label
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents dgvMinorRanges As System.Windows.Forms.DataGridView
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents MinorName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InventoryStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InventoryEnd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbMajorCategory As System.Windows.Forms.ComboBox

End Class
