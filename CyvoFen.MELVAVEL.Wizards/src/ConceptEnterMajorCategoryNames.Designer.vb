<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConceptEnterMajorCategoryNames
    Inherits Global.TorreTo.Shell.Wizard.WizardPage

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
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
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConceptEnterMajorCategoryNames))
        Me.lblMajorCategories = New System.Windows.Forms.Label()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.dgvMajorCategories = New System.Windows.Forms.DataGridView()
        Me.clmnMinorCategoryNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnMinorName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvMajorCategories, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMajorCategories
        '
        Me.lblMajorCategories.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMajorCategories.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMajorCategories.Location = New System.Drawing.Point(0, 0)
        Me.lblMajorCategories.Name = "lblMajorCategories"
        Me.lblMajorCategories.Size = New System.Drawing.Size(459, 15)
        Me.lblMajorCategories.TabIndex = 1
        Me.lblMajorCategories.Text = "Add major categories"
        Me.lblMajorCategories.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(0, 367)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(456, 50)
        Me.lblErrorMessage.TabIndex = 6
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 428)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(459, 15)
        Me.lnkHelp.TabIndex = 7
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "What are major categories"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDescription.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblDescription.Location = New System.Drawing.Point(0, 317)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(456, 50)
        Me.lblDescription.TabIndex = 5
        Me.lblDescription.Text = resources.GetString("lblDescription.Text")
        '
        'dgvMajorCategories
        '
        Me.dgvMajorCategories.AllowUserToAddRows = False
        Me.dgvMajorCategories.AllowUserToDeleteRows = False
        Me.dgvMajorCategories.AllowUserToResizeColumns = False
        Me.dgvMajorCategories.AllowUserToResizeRows = False
        Me.dgvMajorCategories.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMajorCategories.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvMajorCategories.BackgroundColor = System.Drawing.Color.White
        Me.dgvMajorCategories.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvMajorCategories.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMajorCategories.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnMinorCategoryNumber, Me.clmnMinorName})
        Me.dgvMajorCategories.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvMajorCategories.Location = New System.Drawing.Point(3, 18)
        Me.dgvMajorCategories.Name = "dgvMajorCategories"
        Me.dgvMajorCategories.Size = New System.Drawing.Size(453, 296)
        Me.dgvMajorCategories.TabIndex = 8
        '
        'clmnMinorCategoryNumber
        '
        Me.clmnMinorCategoryNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.clmnMinorCategoryNumber.FillWeight = 10.15228!
        Me.clmnMinorCategoryNumber.HeaderText = "#"
        Me.clmnMinorCategoryNumber.MaxInputLength = 3
        Me.clmnMinorCategoryNumber.Name = "clmnMinorCategoryNumber"
        Me.clmnMinorCategoryNumber.ReadOnly = True
        Me.clmnMinorCategoryNumber.Width = 39
        '
        'clmnMinorName
        '
        Me.clmnMinorName.FillWeight = 189.8477!
        Me.clmnMinorName.HeaderText = "Name"
        Me.clmnMinorName.Name = "clmnMinorName"
        '
        'ConceptEnterMajorCategoryNames
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.dgvMajorCategories)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblMajorCategories)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConceptEnterMajorCategoryNames"
        Me.Size = New System.Drawing.Size(459, 443)
        CType(Me.dgvMajorCategories, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMajorCategories As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents dgvMajorCategories As System.Windows.Forms.DataGridView
    Friend WithEvents clmnMinorCategoryNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnMinorName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
