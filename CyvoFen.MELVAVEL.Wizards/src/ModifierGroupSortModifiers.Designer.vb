<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ModifierGroupSortModifiers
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
        Me.dgvButtons = New System.Windows.Forms.DataGridView
        Me.clmnButtonName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnModifierGroupButtonId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnGenericId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnSequenceNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblOrder = New System.Windows.Forms.Label
        Me.btnUp = New System.Windows.Forms.Button
        Me.btnDown = New System.Windows.Forms.Button
        CType(Me.dgvButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvButtons
        '
        Me.dgvButtons.AllowUserToAddRows = False
        Me.dgvButtons.AllowUserToDeleteRows = False
        Me.dgvButtons.AllowUserToResizeRows = False
        Me.dgvButtons.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvButtons.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvButtons.BackgroundColor = System.Drawing.Color.White
        Me.dgvButtons.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvButtons.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvButtons.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnButtonName, Me.clmnModifierGroupButtonId, Me.clmnGenericId, Me.clmnSequenceNumber, Me.clmnDescription})
        Me.dgvButtons.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvButtons.Location = New System.Drawing.Point(3, 18)
        Me.dgvButtons.MultiSelect = False
        Me.dgvButtons.Name = "dgvButtons"
        Me.dgvButtons.ReadOnly = True
        Me.dgvButtons.RowHeadersVisible = False
        Me.dgvButtons.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvButtons.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvButtons.Size = New System.Drawing.Size(639, 218)
        Me.dgvButtons.TabIndex = 1
        '
        'clmnButtonName
        '
        Me.clmnButtonName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmnButtonName.HeaderText = "Name"
        Me.clmnButtonName.Name = "clmnButtonName"
        Me.clmnButtonName.ReadOnly = True
        '
        'clmnModifierGroupButtonId
        '
        Me.clmnModifierGroupButtonId.HeaderText = "ModifierGroupButtonId"
        Me.clmnModifierGroupButtonId.Name = "clmnModifierGroupButtonId"
        Me.clmnModifierGroupButtonId.ReadOnly = True
        Me.clmnModifierGroupButtonId.Visible = False
        '
        'clmnGenericId
        '
        Me.clmnGenericId.HeaderText = "Generic Id"
        Me.clmnGenericId.Name = "clmnGenericId"
        Me.clmnGenericId.ReadOnly = True
        Me.clmnGenericId.Visible = False
        '
        'clmnSequenceNumber
        '
        Me.clmnSequenceNumber.HeaderText = "Sequence Number"
        Me.clmnSequenceNumber.Name = "clmnSequenceNumber"
        Me.clmnSequenceNumber.ReadOnly = True
        Me.clmnSequenceNumber.Visible = False
        '
        'clmnDescription
        '
        Me.clmnDescription.HeaderText = "Description"
        Me.clmnDescription.Name = "clmnDescription"
        Me.clmnDescription.ReadOnly = True
        '
        'lblOrder
        '
        Me.lblOrder.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblOrder.Location = New System.Drawing.Point(0, 0)
        Me.lblOrder.Name = "lblOrder"
        Me.lblOrder.Size = New System.Drawing.Size(733, 15)
        Me.lblOrder.TabIndex = 0
        Me.lblOrder.Text = "Sort by clicking the column headers or using the buttons on the right."
        Me.lblOrder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnUp
        '
        Me.btnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUp.Location = New System.Drawing.Point(645, 18)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(85, 23)
        Me.btnUp.TabIndex = 2
        Me.btnUp.Text = "Move Up"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDown.Location = New System.Drawing.Point(645, 47)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(85, 23)
        Me.btnDown.TabIndex = 3
        Me.btnDown.Text = "Move Down"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'ModifierGroupSortModifiers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.lblOrder)
        Me.Controls.Add(Me.dgvButtons)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ModifierGroupSortModifiers"
        Me.Size = New System.Drawing.Size(733, 281)
        CType(Me.dgvButtons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvButtons As System.Windows.Forms.DataGridView
    Friend WithEvents lblOrder As System.Windows.Forms.Label
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents clmnButtonName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnModifierGroupButtonId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnGenericId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnSequenceNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnDescription As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
