<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class DiscountTierEnterDiscountLevels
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
        Me.linkHowAreTaxesUsed = New System.Windows.Forms.LinkLabel
        Me.lblDescription = New System.Windows.Forms.Label
        Me.dgvDiscountType = New System.Windows.Forms.DataGridView
        Me.DiscountNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DiscountLevelName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblDiscountTypes = New System.Windows.Forms.Label
        Me.lblErrorMessage = New System.Windows.Forms.Label
        CType(Me.dgvDiscountType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'linkHowAreTaxesUsed
        '
        Me.linkHowAreTaxesUsed.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkHowAreTaxesUsed.Location = New System.Drawing.Point(0, 283)
        Me.linkHowAreTaxesUsed.Name = "linkHowAreTaxesUsed"
        Me.linkHowAreTaxesUsed.Size = New System.Drawing.Size(256, 15)
        Me.linkHowAreTaxesUsed.TabIndex = 4
        Me.linkHowAreTaxesUsed.TabStop = True
        Me.linkHowAreTaxesUsed.Text = "How are discounts used?"
        Me.linkHowAreTaxesUsed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(3, 180)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(250, 50)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Create up to 15 discounts."
        '
        'dgvDiscountType
        '
        Me.dgvDiscountType.AllowUserToResizeColumns = False
        Me.dgvDiscountType.AllowUserToResizeRows = False
        Me.dgvDiscountType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDiscountType.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDiscountType.BackgroundColor = System.Drawing.Color.White
        Me.dgvDiscountType.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvDiscountType.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDiscountType.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DiscountNumber, Me.DiscountLevelName})
        Me.dgvDiscountType.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvDiscountType.Location = New System.Drawing.Point(3, 18)
        Me.dgvDiscountType.Name = "dgvDiscountType"
        Me.dgvDiscountType.Size = New System.Drawing.Size(250, 150)
        Me.dgvDiscountType.TabIndex = 1
        '
        'DiscountNumber
        '
        Me.DiscountNumber.HeaderText = "Number"
        Me.DiscountNumber.Name = "DiscountNumber"
        Me.DiscountNumber.ReadOnly = True
        Me.DiscountNumber.Visible = False
        '
        'DiscountLevelName
        '
        Me.DiscountLevelName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DiscountLevelName.HeaderText = "Name"
        Me.DiscountLevelName.Name = "DiscountLevelName"
        '
        'lblDiscountTypes
        '
        Me.lblDiscountTypes.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDiscountTypes.Location = New System.Drawing.Point(0, 0)
        Me.lblDiscountTypes.Name = "lblDiscountTypes"
        Me.lblDiscountTypes.Size = New System.Drawing.Size(256, 15)
        Me.lblDiscountTypes.TabIndex = 0
        Me.lblDiscountTypes.Text = "Add discounts"
        Me.lblDiscountTypes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 230)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(250, 50)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'DiscountTierEnterDiscountLevels
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.linkHowAreTaxesUsed)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblDiscountTypes)
        Me.Controls.Add(Me.dgvDiscountType)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DiscountTierEnterDiscountLevels"
        Me.Size = New System.Drawing.Size(256, 298)
        CType(Me.dgvDiscountType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents linkHowAreTaxesUsed As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents dgvDiscountType As System.Windows.Forms.DataGridView
    Friend WithEvents lblDiscountTypes As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents DiscountNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountLevelName As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
