<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewSitePrepCategoryMapping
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
        Me.dgvPrepCategories = New System.Windows.Forms.DataGridView
        Me.lblPrepCategories = New System.Windows.Forms.Label
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.PrepCategoryNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PrepCategoryName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SitePrepCategoryNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmbSitePrepCategories = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgvPrepCategories, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.dgvPrepCategories.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PrepCategoryNumber, Me.PrepCategoryName, Me.SitePrepCategoryNumber, Me.cmbSitePrepCategories})
        Me.dgvPrepCategories.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvPrepCategories.Location = New System.Drawing.Point(3, 18)
        Me.dgvPrepCategories.Name = "dgvPrepCategories"
        Me.dgvPrepCategories.Size = New System.Drawing.Size(590, 273)
        Me.dgvPrepCategories.TabIndex = 1
        '
        'lblPrepCategories
        '
        Me.lblPrepCategories.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPrepCategories.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrepCategories.Location = New System.Drawing.Point(0, 0)
        Me.lblPrepCategories.Name = "lblPrepCategories"
        Me.lblPrepCategories.Size = New System.Drawing.Size(596, 15)
        Me.lblPrepCategories.TabIndex = 0
        Me.lblPrepCategories.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.FillWeight = 101.5228!
        Me.DataGridViewTextBoxColumn1.HeaderText = "Number"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.FillWeight = 99.49239!
        Me.DataGridViewTextBoxColumn2.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 6
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Visible = False
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.FillWeight = 99.49239!
        Me.DataGridViewTextBoxColumn3.HeaderText = "Concept Prep Category"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.FillWeight = 99.49239!
        Me.DataGridViewTextBoxColumn4.HeaderText = "Site Prep Category"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.HeaderText = "Concept Prep Category"
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.Width = 135
        '
        'PrepCategoryNumber
        '
        Me.PrepCategoryNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.PrepCategoryNumber.FillWeight = 101.5228!
        Me.PrepCategoryNumber.HeaderText = "#"
        Me.PrepCategoryNumber.Name = "PrepCategoryNumber"
        Me.PrepCategoryNumber.Width = 39
        '
        'PrepCategoryName
        '
        Me.PrepCategoryName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.PrepCategoryName.FillWeight = 99.49239!
        Me.PrepCategoryName.HeaderText = "Concept Prep Category"
        Me.PrepCategoryName.Name = "PrepCategoryName"
        '
        'SitePrepCategoryNumber
        '
        Me.SitePrepCategoryNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.SitePrepCategoryNumber.FillWeight = 99.49239!
        Me.SitePrepCategoryNumber.HeaderText = "#"
        Me.SitePrepCategoryNumber.Name = "SitePrepCategoryNumber"
        Me.SitePrepCategoryNumber.Width = 39
        '
        'cmbSitePrepCategories
        '
        Me.cmbSitePrepCategories.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cmbSitePrepCategories.FillWeight = 99.49239!
        Me.cmbSitePrepCategories.HeaderText = "Site Prep Category"
        Me.cmbSitePrepCategories.Name = "cmbSitePrepCategories"
        Me.cmbSitePrepCategories.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ViewSitePrepCategoryMapping
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.dgvPrepCategories)
        Me.Controls.Add(Me.lblPrepCategories)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ViewSitePrepCategoryMapping"
        Me.Size = New System.Drawing.Size(596, 310)
        CType(Me.dgvPrepCategories, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvPrepCategories As System.Windows.Forms.DataGridView
    Friend WithEvents lblPrepCategories As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrepCategoryNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrepCategoryName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SitePrepCategoryNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbSitePrepCategories As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
