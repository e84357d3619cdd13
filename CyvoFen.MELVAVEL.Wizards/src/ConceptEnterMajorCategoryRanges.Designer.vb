<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConceptEnterMajorCategoryRanges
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
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblMajorRanges = New System.Windows.Forms.Label
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.dgvMajorRanges = New System.Windows.Forms.DataGridView
        Me.clmnMajorName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnInventoryStart = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnInventoryEnd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblErrorMessage = New System.Windows.Forms.Label
        CType(Me.dgvMajorRanges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(3, 180)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(360, 50)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "These inventory number ranges will be enforced when users add a new item that bel" & _
            "ongs to these major categories."
        '
        'lblMajorRanges
        '
        Me.lblMajorRanges.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMajorRanges.Location = New System.Drawing.Point(0, 0)
        Me.lblMajorRanges.Name = "lblMajorRanges"
        Me.lblMajorRanges.Size = New System.Drawing.Size(366, 15)
        Me.lblMajorRanges.TabIndex = 0
        Me.lblMajorRanges.Text = "Set the starting and ending item numbers for each major category"
        Me.lblMajorRanges.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 289)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(366, 15)
        Me.lnkHelp.TabIndex = 4
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "Show me an example?"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvMajorRanges
        '
        Me.dgvMajorRanges.AllowUserToAddRows = False
        Me.dgvMajorRanges.AllowUserToDeleteRows = False
        Me.dgvMajorRanges.AllowUserToResizeRows = False
        Me.dgvMajorRanges.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMajorRanges.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvMajorRanges.BackgroundColor = System.Drawing.Color.White
        Me.dgvMajorRanges.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvMajorRanges.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMajorRanges.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnMajorName, Me.clmnInventoryStart, Me.clmnInventoryEnd})
        Me.dgvMajorRanges.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvMajorRanges.Location = New System.Drawing.Point(3, 18)
        Me.dgvMajorRanges.Name = "dgvMajorRanges"
        Me.dgvMajorRanges.RowHeadersVisible = False
        Me.dgvMajorRanges.Size = New System.Drawing.Size(360, 150)
        Me.dgvMajorRanges.TabIndex = 1
        '
        'clmnMajorName
        '
        Me.clmnMajorName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmnMajorName.HeaderText = "Major Name"
        Me.clmnMajorName.Name = "clmnMajorName"
        Me.clmnMajorName.ReadOnly = True
        '
        'clmnInventoryStart
        '
        Me.clmnInventoryStart.HeaderText = "Starting # (1)"
        Me.clmnInventoryStart.Name = "clmnInventoryStart"
        '
        'clmnInventoryEnd
        '
        Me.clmnInventoryEnd.HeaderText = "Ending #"
        Me.clmnInventoryEnd.Name = "clmnInventoryEnd"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 230)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(360, 50)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'ConceptEnterMajorCategoryRanges
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.dgvMajorRanges)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblMajorRanges)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConceptEnterMajorCategoryRanges"
        Me.Size = New System.Drawing.Size(366, 304)
        CType(Me.dgvMajorRanges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblMajorRanges As System.Windows.Forms.Label
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents dgvMajorRanges As System.Windows.Forms.DataGridView
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents clmnMajorName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnInventoryStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnInventoryEnd As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
