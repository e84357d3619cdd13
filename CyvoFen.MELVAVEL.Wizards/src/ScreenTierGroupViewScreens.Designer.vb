<System.ComponentModel.ToolboxItem(False)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScreenTierGroupViewScreens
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
        Me.lblScreen = New System.Windows.Forms.Label()
        Me.dgvScreens = New System.Windows.Forms.DataGridView()
        Me.clmnName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvScreens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblScreen
        '
        Me.lblScreen.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblScreen.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScreen.Location = New System.Drawing.Point(0, 0)
        Me.lblScreen.Name = "lblScreen"
        Me.lblScreen.Size = New System.Drawing.Size(513, 15)
        Me.lblScreen.TabIndex = 6
        Me.lblScreen.Text = "Viewing screens using this group."
        Me.lblScreen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvScreens
        '
        Me.dgvScreens.AllowUserToAddRows = False
        Me.dgvScreens.AllowUserToDeleteRows = False
        Me.dgvScreens.AllowUserToResizeRows = False
        Me.dgvScreens.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvScreens.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvScreens.BackgroundColor = System.Drawing.Color.White
        Me.dgvScreens.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvScreens.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvScreens.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnName, Me.clmnDescription, Me.clmnCount})
        Me.dgvScreens.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvScreens.Location = New System.Drawing.Point(3, 18)
        Me.dgvScreens.Name = "dgvScreens"
        Me.dgvScreens.ReadOnly = True
        Me.dgvScreens.RowHeadersVisible = False
        Me.dgvScreens.Size = New System.Drawing.Size(507, 325)
        Me.dgvScreens.TabIndex = 7
        '
        'clmnName
        '
        Me.clmnName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.clmnName.FillWeight = 151.4213!
        Me.clmnName.HeaderText = "Screen Name"
        Me.clmnName.Name = "clmnName"
        Me.clmnName.ReadOnly = True
        Me.clmnName.Width = 150
        '
        'clmnDescription
        '
        Me.clmnDescription.FillWeight = 151.4213!
        Me.clmnDescription.HeaderText = "Screen Description"
        Me.clmnDescription.Name = "clmnDescription"
        Me.clmnDescription.ReadOnly = True
        '
        'clmnCount
        '
        Me.clmnCount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.clmnCount.HeaderText = "# Buttons"
        Me.clmnCount.Name = "clmnCount"
        Me.clmnCount.ReadOnly = True
        '
        'ScreenTierGroupViewScreens
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblScreen)
        Me.Controls.Add(Me.dgvScreens)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ScreenTierGroupViewScreens"
        Me.Size = New System.Drawing.Size(513, 346)
        CType(Me.dgvScreens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblScreen As System.Windows.Forms.Label
    Friend WithEvents dgvScreens As System.Windows.Forms.DataGridView
    Friend WithEvents clmnName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnCount As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
