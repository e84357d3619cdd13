<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Public Class TaxRateTierEnterTaxRate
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lblDescription = New System.Windows.Forms.Label
        Me.dgvTaxRate = New System.Windows.Forms.DataGridView
        Me.lblTaxRates = New System.Windows.Forms.Label
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.clmnTaxRateNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnTaxRateName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnTaxRateValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnTaxRateDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgvTaxRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(3, 180)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(261, 50)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Create up to 4 tax Rates."
        '
        'dgvTaxRate
        '
        Me.dgvTaxRate.AllowUserToResizeRows = False
        Me.dgvTaxRate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTaxRate.BackgroundColor = System.Drawing.Color.White
        Me.dgvTaxRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvTaxRate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTaxRate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnTaxRateNumber, Me.clmnTaxRateName, Me.clmnTaxRateValue, Me.clmnTaxRateDescription})
        Me.dgvTaxRate.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvTaxRate.Location = New System.Drawing.Point(3, 18)
        Me.dgvTaxRate.Name = "dgvTaxRate"
        Me.dgvTaxRate.Size = New System.Drawing.Size(261, 150)
        Me.dgvTaxRate.TabIndex = 1
        '
        'lblTaxRates
        '
        Me.lblTaxRates.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTaxRates.Location = New System.Drawing.Point(0, 0)
        Me.lblTaxRates.Name = "lblTaxRates"
        Me.lblTaxRates.Size = New System.Drawing.Size(267, 15)
        Me.lblTaxRates.TabIndex = 0
        Me.lblTaxRates.Text = "Add tax Rates"
        Me.lblTaxRates.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 230)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(261, 50)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'clmnTaxRateNumber
        '
        Me.clmnTaxRateNumber.HeaderText = "Rate #"
        Me.clmnTaxRateNumber.Name = "clmnTaxRateNumber"
        Me.clmnTaxRateNumber.ReadOnly = True
        Me.clmnTaxRateNumber.Width = 50
        '
        'clmnTaxRateName
        '
        Me.clmnTaxRateName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.clmnTaxRateName.HeaderText = "Name"
        Me.clmnTaxRateName.Name = "clmnTaxRateName"
        Me.clmnTaxRateName.Width = 140
        '
        'clmnTaxRateValue
        '
        DataGridViewCellStyle1.Format = "N3"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.clmnTaxRateValue.DefaultCellStyle = DataGridViewCellStyle1
        Me.clmnTaxRateValue.HeaderText = "Rate"
        Me.clmnTaxRateValue.Name = "clmnTaxRateValue"
        Me.clmnTaxRateValue.Width = 50
        '
        'clmnTaxRateDescription
        '
        Me.clmnTaxRateDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmnTaxRateDescription.HeaderText = "Rate Description"
        Me.clmnTaxRateDescription.Name = "clmnTaxRateDescription"
        '
        'TaxRateTierEnterTaxRate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.dgvTaxRate)
        Me.Controls.Add(Me.lblTaxRates)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "TaxRateTierEnterTaxRate"
        Me.Size = New System.Drawing.Size(267, 314)
        CType(Me.dgvTaxRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents dgvTaxRate As System.Windows.Forms.DataGridView
    Friend WithEvents lblTaxRates As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents clmnTaxRateNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnTaxRateName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnTaxRateValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnTaxRateDescription As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
