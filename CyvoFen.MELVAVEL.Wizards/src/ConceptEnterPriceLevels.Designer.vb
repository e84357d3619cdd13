<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ConceptEnterPriceLevels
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConceptEnterPriceLevels))
        Me.lblPriceLevelNames = New System.Windows.Forms.Label
        Me.linkWhatArePriceLevels = New System.Windows.Forms.LinkLabel
        Me.dgvPriceLevels = New System.Windows.Forms.DataGridView
        Me.clmnPriceLevelNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnPriceLevelName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        CType(Me.dgvPriceLevels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPriceLevelNames
        '
        Me.lblPriceLevelNames.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPriceLevelNames.Location = New System.Drawing.Point(0, 0)
        Me.lblPriceLevelNames.Name = "lblPriceLevelNames"
        Me.lblPriceLevelNames.Size = New System.Drawing.Size(317, 15)
        Me.lblPriceLevelNames.TabIndex = 0
        Me.lblPriceLevelNames.Text = "Add price levels"
        Me.lblPriceLevelNames.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'linkWhatArePriceLevels
        '
        Me.linkWhatArePriceLevels.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatArePriceLevels.Location = New System.Drawing.Point(0, 295)
        Me.linkWhatArePriceLevels.Name = "linkWhatArePriceLevels"
        Me.linkWhatArePriceLevels.Size = New System.Drawing.Size(317, 15)
        Me.linkWhatArePriceLevels.TabIndex = 4
        Me.linkWhatArePriceLevels.TabStop = True
        Me.linkWhatArePriceLevels.Text = "What are price levels?"
        Me.linkWhatArePriceLevels.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvPriceLevels
        '
        Me.dgvPriceLevels.AllowUserToResizeColumns = False
        Me.dgvPriceLevels.AllowUserToResizeRows = False
        Me.dgvPriceLevels.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPriceLevels.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPriceLevels.BackgroundColor = System.Drawing.Color.White
        Me.dgvPriceLevels.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPriceLevels.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPriceLevels.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnPriceLevelNumber, Me.clmnPriceLevelName})
        Me.dgvPriceLevels.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvPriceLevels.Location = New System.Drawing.Point(3, 18)
        Me.dgvPriceLevels.Name = "dgvPriceLevels"
        Me.dgvPriceLevels.Size = New System.Drawing.Size(311, 150)
        Me.dgvPriceLevels.TabIndex = 1
        '
        'clmnPriceLevelNumber
        '
        Me.clmnPriceLevelNumber.FillWeight = 60.9137!
        Me.clmnPriceLevelNumber.HeaderText = "Number"
        Me.clmnPriceLevelNumber.Name = "clmnPriceLevelNumber"
        Me.clmnPriceLevelNumber.ReadOnly = True
        Me.clmnPriceLevelNumber.Visible = False
        '
        'clmnPriceLevelName
        '
        Me.clmnPriceLevelName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmnPriceLevelName.FillWeight = 139.0863!
        Me.clmnPriceLevelName.HeaderText = "Name"
        Me.clmnPriceLevelName.Name = "clmnPriceLevelName"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 230)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(311, 50)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDescription.Location = New System.Drawing.Point(3, 180)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(311, 50)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = resources.GetString("lblDescription.Text")
        '
        'ConceptEnterPriceLevels
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.dgvPriceLevels)
        Me.Controls.Add(Me.linkWhatArePriceLevels)
        Me.Controls.Add(Me.lblPriceLevelNames)
        Me.Controls.Add(Me.lblDescription)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConceptEnterPriceLevels"
        Me.Size = New System.Drawing.Size(317, 310)
        CType(Me.dgvPriceLevels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPriceLevelNames As System.Windows.Forms.Label
    Friend WithEvents linkWhatArePriceLevels As System.Windows.Forms.LinkLabel
    Friend WithEvents dgvPriceLevels As System.Windows.Forms.DataGridView
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents clmnPriceLevelNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnPriceLevelName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
