<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ItemSelectItemTags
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
        Me.lblApplyItemTags = New System.Windows.Forms.Label
        Me.dgvItemTags = New System.Windows.Forms.DataGridView
        Me.lblMajorCategory = New System.Windows.Forms.Label
        Me.cmbItemTagType = New System.Windows.Forms.ComboBox
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnItemTagName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnApplyTag = New System.Windows.Forms.DataGridViewCheckBoxColumn
        CType(Me.dgvItemTags, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblApplyItemTags
        '
        Me.lblApplyItemTags.Location = New System.Drawing.Point(0, 65)
        Me.lblApplyItemTags.Name = "lblApplyItemTags"
        Me.lblApplyItemTags.Size = New System.Drawing.Size(384, 15)
        Me.lblApplyItemTags.TabIndex = 2
        Me.lblApplyItemTags.Text = "Select the item tags that apply to this item."
        Me.lblApplyItemTags.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvItemTags
        '
        Me.dgvItemTags.AllowUserToAddRows = False
        Me.dgvItemTags.AllowUserToDeleteRows = False
        Me.dgvItemTags.AllowUserToResizeRows = False
        Me.dgvItemTags.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvItemTags.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvItemTags.BackgroundColor = System.Drawing.Color.White
        Me.dgvItemTags.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvItemTags.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemTags.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.clmnItemTagName, Me.clmnApplyTag})
        Me.dgvItemTags.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvItemTags.Location = New System.Drawing.Point(3, 83)
        Me.dgvItemTags.Name = "dgvItemTags"
        Me.dgvItemTags.RowHeadersVisible = False
        Me.dgvItemTags.Size = New System.Drawing.Size(384, 185)
        Me.dgvItemTags.TabIndex = 5
        '
        'lblMajorCategory
        '
        Me.lblMajorCategory.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMajorCategory.Location = New System.Drawing.Point(0, 0)
        Me.lblMajorCategory.Name = "lblMajorCategory"
        Me.lblMajorCategory.Size = New System.Drawing.Size(390, 15)
        Me.lblMajorCategory.TabIndex = 0
        Me.lblMajorCategory.Text = "Select an item tag type"
        Me.lblMajorCategory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbItemTagType
        '
        Me.cmbItemTagType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbItemTagType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItemTagType.FormattingEnabled = True
        Me.cmbItemTagType.Location = New System.Drawing.Point(3, 18)
        Me.cmbItemTagType.Name = "cmbItemTagType"
        Me.cmbItemTagType.Size = New System.Drawing.Size(384, 23)
        Me.cmbItemTagType.TabIndex = 1
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ID.Visible = False
        '
        'clmnItemTagName
        '
        Me.clmnItemTagName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmnItemTagName.FillWeight = 141.9954!
        Me.clmnItemTagName.HeaderText = "Item Tags"
        Me.clmnItemTagName.Name = "clmnItemTagName"
        Me.clmnItemTagName.ReadOnly = True
        '
        'clmnApplyTag
        '
        Me.clmnApplyTag.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.clmnApplyTag.FillWeight = 97.09088!
        Me.clmnApplyTag.HeaderText = "Apply Tag"
        Me.clmnApplyTag.Name = "clmnApplyTag"
        Me.clmnApplyTag.Width = 66
        '
        'ItemSelectItemTags
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbItemTagType)
        Me.Controls.Add(Me.lblApplyItemTags)
        Me.Controls.Add(Me.dgvItemTags)
        Me.Controls.Add(Me.lblMajorCategory)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemSelectItemTags"
        Me.Size = New System.Drawing.Size(390, 348)
        CType(Me.dgvItemTags, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

End Sub
    Friend WithEvents lblApplyItemTags As System.Windows.Forms.Label
    Friend WithEvents dgvItemTags As System.Windows.Forms.DataGridView
    Friend WithEvents lblMajorCategory As System.Windows.Forms.Label
    Friend WithEvents cmbItemTagType As System.Windows.Forms.ComboBox
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnItemTagName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnApplyTag As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
