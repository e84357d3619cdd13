<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemSelectPriceTierGroup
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
        Me.dgvPriceTierGroupAssignments = New System.Windows.Forms.DataGridView
        Me.clmnNewPriceTier = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnSourcePriceTier = New TorreTo.Shell.Wizard.WizardComboBoxColumn
        Me.cmbPriceTierGroups = New System.Windows.Forms.ComboBox
        Me.lblPriceTierGroupName = New System.Windows.Forms.Label
        CType(Me.dgvPriceTierGroupAssignments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvPriceTierGroupAssignments
        '
        Me.dgvPriceTierGroupAssignments.AllowUserToAddRows = False
        Me.dgvPriceTierGroupAssignments.AllowUserToDeleteRows = False
        Me.dgvPriceTierGroupAssignments.AllowUserToResizeRows = False
        Me.dgvPriceTierGroupAssignments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPriceTierGroupAssignments.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPriceTierGroupAssignments.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvPriceTierGroupAssignments.BackgroundColor = System.Drawing.Color.White
        Me.dgvPriceTierGroupAssignments.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPriceTierGroupAssignments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPriceTierGroupAssignments.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnNewPriceTier, Me.clmnSourcePriceTier})
        Me.dgvPriceTierGroupAssignments.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvPriceTierGroupAssignments.Location = New System.Drawing.Point(3, 48)
        Me.dgvPriceTierGroupAssignments.MultiSelect = False
        Me.dgvPriceTierGroupAssignments.Name = "dgvPriceTierGroupAssignments"
        Me.dgvPriceTierGroupAssignments.RowHeadersVisible = False
        Me.dgvPriceTierGroupAssignments.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPriceTierGroupAssignments.Size = New System.Drawing.Size(444, 288)
        Me.dgvPriceTierGroupAssignments.TabIndex = 16
        '
        'clmnNewPriceTier
        '
        Me.clmnNewPriceTier.HeaderText = "New Price Tier"
        Me.clmnNewPriceTier.Name = "clmnNewPriceTier"
        Me.clmnNewPriceTier.ReadOnly = True
        '
        'clmnSourcePriceTier
        '
        Me.clmnSourcePriceTier.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.clmnSourcePriceTier.HeaderText = "Source Price Tier"
        Me.clmnSourcePriceTier.Name = "clmnSourcePriceTier"
        Me.clmnSourcePriceTier.ToolTipText = "Select the price tier to copy prices from into the new price tier (optional)."
        '
        'cmbPriceTierGroups
        '
        Me.cmbPriceTierGroups.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPriceTierGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriceTierGroups.FormattingEnabled = True
        Me.cmbPriceTierGroups.Location = New System.Drawing.Point(3, 19)
        Me.cmbPriceTierGroups.Name = "cmbPriceTierGroups"
        Me.cmbPriceTierGroups.Size = New System.Drawing.Size(444, 23)
        Me.cmbPriceTierGroups.TabIndex = 15
        '
        'lblPriceTierGroupName
        '
        Me.lblPriceTierGroupName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPriceTierGroupName.Location = New System.Drawing.Point(3, 0)
        Me.lblPriceTierGroupName.Name = "lblPriceTierGroupName"
        Me.lblPriceTierGroupName.Size = New System.Drawing.Size(444, 15)
        Me.lblPriceTierGroupName.TabIndex = 14
        Me.lblPriceTierGroupName.Text = "Price tier group name:"
        '
        'ItemSelectPriceTierGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.dgvPriceTierGroupAssignments)
        Me.Controls.Add(Me.cmbPriceTierGroups)
        Me.Controls.Add(Me.lblPriceTierGroupName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemSelectPriceTierGroup"
        Me.Size = New System.Drawing.Size(450, 339)
        CType(Me.dgvPriceTierGroupAssignments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvPriceTierGroupAssignments As System.Windows.Forms.DataGridView
    Friend WithEvents clmnNewPriceTier As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnSourcePriceTier As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents cmbPriceTierGroups As System.Windows.Forms.ComboBox
    Friend WithEvents lblPriceTierGroupName As System.Windows.Forms.Label

End Class
