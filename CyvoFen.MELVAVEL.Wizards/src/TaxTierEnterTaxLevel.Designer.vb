<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class TaxTierEnterTaxLevel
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
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.dgvTaxLevels = New System.Windows.Forms.DataGridView()
        Me.TaxNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.linkHowAreTaxesUsed = New System.Windows.Forms.LinkLabel()
        CType(Me.dgvTaxLevels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(3, 0)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(380, 30)
        Me.lblDescription.TabIndex = 0
        Me.lblDescription.Text = "Name each tax of this tier (up to four)."
        '
        'dgvTaxLevels
        '
        Me.dgvTaxLevels.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTaxLevels.AllowUserToAddRows = True
        Me.dgvTaxLevels.AllowUserToDeleteRows = True
        Me.dgvTaxLevels.BackgroundColor = System.Drawing.Color.White
        Me.dgvTaxLevels.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTaxLevels.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TaxNumber, Me.TaxName})
        Me.dgvTaxLevels.RowHeadersVisible = False
        Me.dgvTaxLevels.Location = New System.Drawing.Point(3, 33)
        Me.dgvTaxLevels.Name = "dgvTaxLevels"
        Me.dgvTaxLevels.Size = New System.Drawing.Size(380, 150)
        Me.dgvTaxLevels.TabIndex = 1
        '
        'TaxNumber
        '
        Me.TaxNumber.HeaderText = "Number"
        Me.TaxNumber.Name = "TaxNumber"
        Me.TaxNumber.ReadOnly = True
        '
        'TaxName
        '
        Me.TaxName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TaxName.HeaderText = "Tax"
        Me.TaxName.Name = "TaxName"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Visible = False
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 186)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(380, 50)
        Me.lblErrorMessage.TabIndex = 2
        Me.lblErrorMessage.Text = "[Error Message]"
        '
        'linkHowAreTaxesUsed
        '
        Me.linkHowAreTaxesUsed.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkHowAreTaxesUsed.TabStop = True
        Me.linkHowAreTaxesUsed.Name = "linkHowAreTaxesUsed"
        Me.linkHowAreTaxesUsed.Size = New System.Drawing.Size(380, 15)
        Me.linkHowAreTaxesUsed.TabIndex = 3
        Me.linkHowAreTaxesUsed.Text = "How are taxes used?"
        '
        'TaxTierEnterTaxLevel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.linkHowAreTaxesUsed)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.dgvTaxLevels)
        Me.Controls.Add(Me.lblDescription)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Size = New System.Drawing.Size(386, 300)
        Me.Name = "TaxTierEnterTaxLevel"
        CType(Me.dgvTaxLevels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents dgvTaxLevels As System.Windows.Forms.DataGridView
    Friend WithEvents TaxNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents linkHowAreTaxesUsed As System.Windows.Forms.LinkLabel

End Class
