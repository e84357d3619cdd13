<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class TaxTierEnterMenuTaxCodes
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
        Me.dgvMenuTaxCodes = New System.Windows.Forms.DataGridView()
        Me.MenuId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        CType(Me.dgvMenuTaxCodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(3, 0)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(494, 30)
        Me.lblDescription.TabIndex = 0
        Me.lblDescription.Text = "Enter the tax code each menu uses in this tax tier."
        '
        'dgvMenuTaxCodes
        '
        Me.dgvMenuTaxCodes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMenuTaxCodes.AllowUserToAddRows = False
        Me.dgvMenuTaxCodes.AllowUserToDeleteRows = False
        Me.dgvMenuTaxCodes.BackgroundColor = System.Drawing.Color.White
        Me.dgvMenuTaxCodes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMenuTaxCodes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MenuId, Me.MenuName, Me.TaxCode})
        Me.dgvMenuTaxCodes.RowHeadersVisible = False
        Me.dgvMenuTaxCodes.Location = New System.Drawing.Point(3, 33)
        Me.dgvMenuTaxCodes.Name = "dgvMenuTaxCodes"
        Me.dgvMenuTaxCodes.Size = New System.Drawing.Size(494, 180)
        Me.dgvMenuTaxCodes.TabIndex = 1
        '
        'MenuId
        '
        Me.MenuId.HeaderText = ""
        Me.MenuId.Name = "MenuId"
        Me.MenuId.Visible = False
        '
        'MenuName
        '
        Me.MenuName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.MenuName.HeaderText = "Menu"
        Me.MenuName.Name = "MenuName"
        Me.MenuName.ReadOnly = True
        '
        'TaxCode
        '
        Me.TaxCode.HeaderText = "Tax code"
        Me.TaxCode.Name = "TaxCode"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Visible = False
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 216)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(494, 50)
        Me.lblErrorMessage.TabIndex = 2
        Me.lblErrorMessage.Text = "[Error Message]"
        '
        'TaxTierEnterMenuTaxCodes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.dgvMenuTaxCodes)
        Me.Controls.Add(Me.lblDescription)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Size = New System.Drawing.Size(500, 300)
        Me.Name = "TaxTierEnterMenuTaxCodes"
        CType(Me.dgvMenuTaxCodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents dgvMenuTaxCodes As System.Windows.Forms.DataGridView
    Friend WithEvents MenuId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MenuName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label

End Class
