<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> Partial Public Class ProjectViewItems
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvItems = New System.Windows.Forms.DataGridView()
        Me.clmnItemId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnMajor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnMinor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnItemNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnPriceLevel1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnPriceLevel2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnPriceLevel3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnPriceLevel4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnPriceLevel5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnPriceLevel6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnPriceLevel7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnPriceLevel8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnPriceLevel9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnPriceLevel10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblSelectPriceTier = New System.Windows.Forms.Label()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.cmbPriceTier = New System.Windows.Forms.ComboBox()
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvItems
        '
        Me.dgvItems.AllowUserToAddRows = False
        Me.dgvItems.AllowUserToDeleteRows = False
        Me.dgvItems.AllowUserToResizeRows = False
        Me.dgvItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvItems.BackgroundColor = System.Drawing.Color.White
        Me.dgvItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvItems.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgvItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnItemId, Me.clmnMajor, Me.clmnMinor, Me.clmnItemName, Me.clmnItemNumber, Me.clmnPriceLevel1, Me.clmnPriceLevel2, Me.clmnPriceLevel3, Me.clmnPriceLevel4, Me.clmnPriceLevel5, Me.clmnPriceLevel6, Me.clmnPriceLevel7, Me.clmnPriceLevel8, Me.clmnPriceLevel9, Me.clmnPriceLevel10})
        Me.dgvItems.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvItems.Location = New System.Drawing.Point(3, 65)
        Me.dgvItems.Name = "dgvItems"
        Me.dgvItems.RowHeadersVisible = False
        Me.dgvItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItems.Size = New System.Drawing.Size(426, 150)
        Me.dgvItems.TabIndex = 2
        '
        'clmnItemId
        '
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle8.NullValue = Nothing
        Me.clmnItemId.DefaultCellStyle = DataGridViewCellStyle8
        Me.clmnItemId.HeaderText = "ItemId"
        Me.clmnItemId.Name = "clmnItemId"
        Me.clmnItemId.ReadOnly = True
        Me.clmnItemId.Visible = False
        '
        'clmnMajor
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        Me.clmnMajor.DefaultCellStyle = DataGridViewCellStyle1
        Me.clmnMajor.HeaderText = "Major"
        Me.clmnMajor.Name = "clmnMajor"
        Me.clmnMajor.ReadOnly = True
        '
        'clmnMinor
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Gainsboro
        Me.clmnMinor.DefaultCellStyle = DataGridViewCellStyle2
        Me.clmnMinor.HeaderText = "Minor"
        Me.clmnMinor.Name = "clmnMinor"
        Me.clmnMinor.ReadOnly = True
        '
        'clmnItemName
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Gainsboro
        Me.clmnItemName.DefaultCellStyle = DataGridViewCellStyle3
        Me.clmnItemName.HeaderText = "Item Name"
        Me.clmnItemName.Name = "clmnItemName"
        Me.clmnItemName.ReadOnly = True
        '
        'clmnItemNumber
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Gainsboro
        Me.clmnItemNumber.DefaultCellStyle = DataGridViewCellStyle4
        Me.clmnItemNumber.HeaderText = "Item Number"
        Me.clmnItemNumber.Name = "clmnItemNumber"
        Me.clmnItemNumber.ReadOnly = True
        '
        'clmnPriceLevel1
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle5.Format = "C2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.clmnPriceLevel1.DefaultCellStyle = DataGridViewCellStyle5
        Me.clmnPriceLevel1.HeaderText = "PL1"
        Me.clmnPriceLevel1.Name = "clmnPriceLevel1"
        Me.clmnPriceLevel1.ReadOnly = True
        '
        'clmnPriceLevel2
        '
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle15.Format = "C2"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.clmnPriceLevel2.DefaultCellStyle = DataGridViewCellStyle15
        Me.clmnPriceLevel2.HeaderText = "PL2"
        Me.clmnPriceLevel2.Name = "clmnPriceLevel2"
        Me.clmnPriceLevel2.ReadOnly = True
        '
        'clmnPriceLevel3
        '
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle16.Format = "C2"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.clmnPriceLevel3.DefaultCellStyle = DataGridViewCellStyle16
        Me.clmnPriceLevel3.HeaderText = "PL3"
        Me.clmnPriceLevel3.Name = "clmnPriceLevel3"
        Me.clmnPriceLevel3.ReadOnly = True
        '
        'clmnPriceLevel4
        '
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle27.Format = "C2"
        DataGridViewCellStyle27.NullValue = Nothing
        Me.clmnPriceLevel4.DefaultCellStyle = DataGridViewCellStyle27
        Me.clmnPriceLevel4.HeaderText = "PL4"
        Me.clmnPriceLevel4.Name = "clmnPriceLevel4"
        Me.clmnPriceLevel4.ReadOnly = True
        '
        'clmnPriceLevel5
        '
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle6.Format = "C2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.clmnPriceLevel5.DefaultCellStyle = DataGridViewCellStyle6
        Me.clmnPriceLevel5.HeaderText = "PL5"
        Me.clmnPriceLevel5.Name = "clmnPriceLevel5"
        Me.clmnPriceLevel5.ReadOnly = True
        '
        'clmnPriceLevel6
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle7.Format = "C2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.clmnPriceLevel6.DefaultCellStyle = DataGridViewCellStyle7
        Me.clmnPriceLevel6.HeaderText = "PL6"
        Me.clmnPriceLevel6.Name = "clmnPriceLevel6"
        Me.clmnPriceLevel6.ReadOnly = True
        '
        'clmnPriceLevel7
        '
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle9.Format = "C2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.clmnPriceLevel7.DefaultCellStyle = DataGridViewCellStyle9
        Me.clmnPriceLevel7.HeaderText = "PL7"
        Me.clmnPriceLevel7.Name = "clmnPriceLevel7"
        Me.clmnPriceLevel7.ReadOnly = True
        '
        'clmnPriceLevel8
        '
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle10.Format = "C2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.clmnPriceLevel8.DefaultCellStyle = DataGridViewCellStyle10
        Me.clmnPriceLevel8.HeaderText = "PL8"
        Me.clmnPriceLevel8.Name = "clmnPriceLevel8"
        Me.clmnPriceLevel8.ReadOnly = True
        '
        'clmnPriceLevel9
        '
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle28.Format = "C2"
        DataGridViewCellStyle28.NullValue = Nothing
        Me.clmnPriceLevel9.DefaultCellStyle = DataGridViewCellStyle28
        Me.clmnPriceLevel9.HeaderText = "PL9"
        Me.clmnPriceLevel9.Name = "clmnPriceLevel9"
        Me.clmnPriceLevel9.ReadOnly = True
        '
        'clmnPriceLevel10
        '
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle29.Format = "C2"
        DataGridViewCellStyle29.NullValue = Nothing
        Me.clmnPriceLevel10.DefaultCellStyle = DataGridViewCellStyle29
        Me.clmnPriceLevel10.HeaderText = "PL10"
        Me.clmnPriceLevel10.Name = "clmnPriceLevel10"
        Me.clmnPriceLevel10.ReadOnly = True
        '
        'lblSelectPriceTier
        '
        Me.lblSelectPriceTier.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSelectPriceTier.Location = New System.Drawing.Point(0, 0)
        Me.lblSelectPriceTier.Name = "lblSelectPriceTier"
        Me.lblSelectPriceTier.Size = New System.Drawing.Size(429, 15)
        Me.lblSelectPriceTier.TabIndex = 0
        Me.lblSelectPriceTier.Text = "Select a Price Tier"
        Me.lblSelectPriceTier.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNote
        '
        Me.lblNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNote.ForeColor = System.Drawing.Color.Red
        Me.lblNote.Location = New System.Drawing.Point(3, 232)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(423, 50)
        Me.lblNote.TabIndex = 3
        Me.lblNote.Text = "* No items have been assigned to this project."
        Me.lblNote.Visible = False
        '
        'cmbPriceTier
        '
        Me.cmbPriceTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPriceTier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriceTier.FormattingEnabled = True
        Me.cmbPriceTier.Location = New System.Drawing.Point(3, 18)
        Me.cmbPriceTier.Name = "cmbPriceTier"
        Me.cmbPriceTier.Size = New System.Drawing.Size(426, 23)
        Me.cmbPriceTier.TabIndex = 1
        '
        'ProjectViewItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbPriceTier)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.lblSelectPriceTier)
        Me.Controls.Add(Me.dgvItems)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ProjectViewItems"
        Me.Size = New System.Drawing.Size(429, 314)
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvItems As System.Windows.Forms.DataGridView
    Friend WithEvents lblSelectPriceTier As System.Windows.Forms.Label
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents clmnItemId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnMajor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnMinor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnItemNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnPriceLevel1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnPriceLevel2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnPriceLevel3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnPriceLevel4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnPriceLevel5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnPriceLevel6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnPriceLevel7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnPriceLevel8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnPriceLevel9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnPriceLevel10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbPriceTier As System.Windows.Forms.ComboBox
End Class
