<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ConceptEnterCostCenters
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
        Me.dgvCostCenters = New System.Windows.Forms.DataGridView()
        Me.CostCenterNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CostCenterName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lnkHelpText = New System.Windows.Forms.LinkLabel()
        CType(Me.dgvCostCenters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvCostCenters
        '
        Me.dgvCostCenters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCostCenters.AllowUserToAddRows = True
        Me.dgvCostCenters.AllowUserToDeleteRows = True
        Me.dgvCostCenters.BackgroundColor = System.Drawing.Color.White
        Me.dgvCostCenters.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCostCenters.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CostCenterNumber, Me.CostCenterName})
        Me.dgvCostCenters.RowHeadersVisible = False
        Me.dgvCostCenters.Location = New System.Drawing.Point(3, 0)
        Me.dgvCostCenters.Name = "dgvCostCenters"
        Me.dgvCostCenters.Size = New System.Drawing.Size(380, 200)
        Me.dgvCostCenters.TabIndex = 0
        '
        'CostCenterNumber
        '
        Me.CostCenterNumber.HeaderText = "Number"
        Me.CostCenterNumber.Name = "CostCenterNumber"
        Me.CostCenterNumber.ReadOnly = True
        '
        'CostCenterName
        '
        Me.CostCenterName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.CostCenterName.HeaderText = "Cost center"
        Me.CostCenterName.Name = "CostCenterName"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Visible = False
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 203)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(380, 50)
        Me.lblErrorMessage.TabIndex = 1
        Me.lblErrorMessage.Text = "[Error Message]"
        '
        'lnkHelpText
        '
        Me.lnkHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpText.TabStop = True
        Me.lnkHelpText.Name = "lnkHelpText"
        Me.lnkHelpText.Size = New System.Drawing.Size(380, 15)
        Me.lnkHelpText.TabIndex = 2
        Me.lnkHelpText.Text = "What are cost centers?"
        '
        'ConceptEnterCostCenters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelpText)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.dgvCostCenters)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Size = New System.Drawing.Size(386, 300)
        Me.Name = "ConceptEnterCostCenters"
        CType(Me.dgvCostCenters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvCostCenters As System.Windows.Forms.DataGridView
    Friend WithEvents CostCenterNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostCenterName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lnkHelpText As System.Windows.Forms.LinkLabel

End Class
