<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScreenTierGroupSelectScreenTierGroup
    Inherits TorreTo.Shell.Wizard.WizardPage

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
        Me.dgvGroups = New System.Windows.Forms.DataGridView
        Me.clmnName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblGroups = New System.Windows.Forms.Label
        CType(Me.dgvGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvGroups
        '
        Me.dgvGroups.AllowUserToAddRows = False
        Me.dgvGroups.AllowUserToDeleteRows = False
        Me.dgvGroups.AllowUserToResizeRows = False
        Me.dgvGroups.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGroups.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvGroups.BackgroundColor = System.Drawing.Color.White
        Me.dgvGroups.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvGroups.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGroups.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnName, Me.clmnDescription, Me.clmnCount, Me.clmnId})
        Me.dgvGroups.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvGroups.Location = New System.Drawing.Point(3, 18)
        Me.dgvGroups.Name = "dgvGroups"
        Me.dgvGroups.ReadOnly = True
        Me.dgvGroups.RowHeadersVisible = False
        Me.dgvGroups.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGroups.Size = New System.Drawing.Size(461, 325)
        Me.dgvGroups.TabIndex = 8
        '
        'clmnName
        '
        Me.clmnName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.clmnName.FillWeight = 151.4213!
        Me.clmnName.HeaderText = "Group Name"
        Me.clmnName.Name = "clmnName"
        Me.clmnName.ReadOnly = True
        Me.clmnName.Width = 150
        '
        'clmnDescription
        '
        Me.clmnDescription.FillWeight = 151.4213!
        Me.clmnDescription.HeaderText = "Group Description"
        Me.clmnDescription.Name = "clmnDescription"
        Me.clmnDescription.ReadOnly = True
        '
        'clmnCount
        '
        Me.clmnCount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.clmnCount.HeaderText = "# Tiers"
        Me.clmnCount.Name = "clmnCount"
        Me.clmnCount.ReadOnly = True
        '
        'clmnId
        '
        Me.clmnId.HeaderText = "ID"
        Me.clmnId.Name = "clmnId"
        Me.clmnId.ReadOnly = True
        Me.clmnId.Visible = False
        '
        'lblGroups
        '
        Me.lblGroups.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblGroups.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroups.Location = New System.Drawing.Point(0, 0)
        Me.lblGroups.Name = "lblGroups"
        Me.lblGroups.Size = New System.Drawing.Size(467, 15)
        Me.lblGroups.TabIndex = 9
        Me.lblGroups.Text = "Select a screen tier group to modify"
        Me.lblGroups.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ScreenTierGroupSelectScreenTierGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblGroups)
        Me.Controls.Add(Me.dgvGroups)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ScreenTierGroupSelectScreenTierGroup"
        Me.Size = New System.Drawing.Size(467, 346)
        CType(Me.dgvGroups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvGroups As System.Windows.Forms.DataGridView
    Friend WithEvents lblGroups As System.Windows.Forms.Label
    Friend WithEvents clmnName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnId As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
