<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemTagEnterItemTags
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
        Me.lblItemTagType = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblItemTag = New System.Windows.Forms.Label
        Me.dgvItemTags = New System.Windows.Forms.DataGridView
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.cmbItemTagType = New System.Windows.Forms.ComboBox
        Me.clmnItemTagNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnItemTagName = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgvItemTags, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblItemTagType
        '
        Me.lblItemTagType.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblItemTagType.Location = New System.Drawing.Point(0, 0)
        Me.lblItemTagType.Name = "lblItemTagType"
        Me.lblItemTagType.Size = New System.Drawing.Size(300, 15)
        Me.lblItemTagType.TabIndex = 0
        Me.lblItemTagType.Text = "Select an item tag type"
        Me.lblItemTagType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(3, 286)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(294, 50)
        Me.lblDescription.TabIndex = 4
        Me.lblDescription.Text = "Add tags to items to be used similar to metadata in other systems. These tags are" & _
            " not passed to POSitouch and are only used for reference in the database."
        '
        'lblItemTag
        '
        Me.lblItemTag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblItemTag.Location = New System.Drawing.Point(0, 44)
        Me.lblItemTag.Name = "lblItemTag"
        Me.lblItemTag.Size = New System.Drawing.Size(300, 15)
        Me.lblItemTag.TabIndex = 2
        Me.lblItemTag.Text = "Add item tags"
        Me.lblItemTag.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvItemTags
        '
        Me.dgvItemTags.AllowUserToResizeColumns = False
        Me.dgvItemTags.AllowUserToResizeRows = False
        Me.dgvItemTags.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvItemTags.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvItemTags.BackgroundColor = System.Drawing.Color.White
        Me.dgvItemTags.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvItemTags.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemTags.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnItemTagNumber, Me.clmnItemTagName})
        Me.dgvItemTags.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvItemTags.Location = New System.Drawing.Point(3, 62)
        Me.dgvItemTags.Name = "dgvItemTags"
        Me.dgvItemTags.Size = New System.Drawing.Size(294, 221)
        Me.dgvItemTags.TabIndex = 3
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 336)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(294, 50)
        Me.lblErrorMessage.TabIndex = 5
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'cmbItemTagType
        '
        Me.cmbItemTagType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbItemTagType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItemTagType.FormattingEnabled = True
        Me.cmbItemTagType.Location = New System.Drawing.Point(3, 18)
        Me.cmbItemTagType.Name = "cmbItemTagType"
        Me.cmbItemTagType.Size = New System.Drawing.Size(294, 23)
        Me.cmbItemTagType.TabIndex = 1
        '
        'clmnItemTagNumber
        '
        Me.clmnItemTagNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.clmnItemTagNumber.FillWeight = 13.93765!
        Me.clmnItemTagNumber.HeaderText = "#"
        Me.clmnItemTagNumber.MaxInputLength = 3
        Me.clmnItemTagNumber.Name = "clmnItemTagNumber"
        Me.clmnItemTagNumber.ReadOnly = True
        Me.clmnItemTagNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmnItemTagNumber.Width = 39
        '
        'clmnItemTagName
        '
        Me.clmnItemTagName.FillWeight = 246.0811!
        Me.clmnItemTagName.HeaderText = "Name"
        Me.clmnItemTagName.Name = "clmnItemTagName"
        '
        'ItemTagEnterItemTags
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbItemTagType)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.dgvItemTags)
        Me.Controls.Add(Me.lblItemTagType)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblItemTag)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemTagEnterItemTags"
        Me.Size = New System.Drawing.Size(300, 423)
        CType(Me.dgvItemTags, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblItemTagType As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblItemTag As System.Windows.Forms.Label
    Friend WithEvents dgvItemTags As System.Windows.Forms.DataGridView
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents cmbItemTagType As System.Windows.Forms.ComboBox
    Friend WithEvents clmnItemTagNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnItemTagName As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
