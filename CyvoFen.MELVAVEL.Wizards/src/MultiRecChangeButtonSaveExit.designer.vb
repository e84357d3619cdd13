<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiRecChangeButtonSaveExit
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
        Me.cmdCancel = New TorreTo.Shell.CommandButton()
        Me.cmdSave = New TorreTo.Shell.CommandButton()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cmdNone = New System.Windows.Forms.Button()
        Me.cmdAll = New System.Windows.Forms.Button()
        Me.dgvScreenButtons = New System.Windows.Forms.DataGridView()
        Me.Selected = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ScreenName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ScreenTier = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CellName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ScreenButtonId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tiered = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.lblScrButtonMessage = New System.Windows.Forms.Label()
        CType(Me.dgvScreenButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.White
        Me.cmdCancel.ClickImage = Nothing
        Me.cmdCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCancel.Image = Nothing
        Me.cmdCancel.Location = New System.Drawing.Point(6, 70)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(589, 64)
        Me.cmdCancel.StretchToFit = True
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "No, I do not want to save my changes"
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.White
        Me.cmdSave.ClickImage = Nothing
        Me.cmdSave.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSave.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSave.Image = Nothing
        Me.cmdSave.Location = New System.Drawing.Point(6, 0)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(589, 64)
        Me.cmdSave.StretchToFit = True
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Yes, I want to save the changes I've made"
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Check"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn1.Width = 149
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Cell Name"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.Width = 180
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Screen Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.Width = 150
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Screen Tier"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.Width = 120
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "ScreenButtonId"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.HeaderText = "Cell Name"
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn2.Visible = False
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.HeaderText = "Screen Name"
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewCheckBoxColumn4
        '
        Me.DataGridViewCheckBoxColumn4.HeaderText = "Screen Tier"
        Me.DataGridViewCheckBoxColumn4.Name = "DataGridViewCheckBoxColumn4"
        Me.DataGridViewCheckBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'cmdNone
        '
        Me.cmdNone.Location = New System.Drawing.Point(96, 338)
        Me.cmdNone.Name = "cmdNone"
        Me.cmdNone.Size = New System.Drawing.Size(84, 31)
        Me.cmdNone.TabIndex = 9
        Me.cmdNone.Text = "Select None"
        Me.cmdNone.UseVisualStyleBackColor = True
        Me.cmdNone.Visible = False
        '
        'cmdAll
        '
        Me.cmdAll.Location = New System.Drawing.Point(6, 338)
        Me.cmdAll.Name = "cmdAll"
        Me.cmdAll.Size = New System.Drawing.Size(84, 31)
        Me.cmdAll.TabIndex = 8
        Me.cmdAll.Text = "Select All"
        Me.cmdAll.UseVisualStyleBackColor = True
        Me.cmdAll.Visible = False
        '
        'dgvScreenButtons
        '
        Me.dgvScreenButtons.AllowUserToAddRows = False
        Me.dgvScreenButtons.AllowUserToDeleteRows = False
        Me.dgvScreenButtons.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvScreenButtons.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvScreenButtons.BackgroundColor = System.Drawing.Color.White
        Me.dgvScreenButtons.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvScreenButtons.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvScreenButtons.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Selected, Me.ScreenName, Me.ScreenTier, Me.CellName, Me.ScreenButtonId, Me.Tiered})
        Me.dgvScreenButtons.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvScreenButtons.Location = New System.Drawing.Point(6, 178)
        Me.dgvScreenButtons.MultiSelect = False
        Me.dgvScreenButtons.Name = "dgvScreenButtons"
        Me.dgvScreenButtons.RowHeadersVisible = False
        Me.dgvScreenButtons.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvScreenButtons.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvScreenButtons.Size = New System.Drawing.Size(595, 154)
        Me.dgvScreenButtons.TabIndex = 6
        '
        'Selected
        '
        Me.Selected.HeaderText = "Select"
        Me.Selected.Name = "Selected"
        Me.Selected.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ScreenName
        '
        Me.ScreenName.HeaderText = "Screen Name"
        Me.ScreenName.Name = "ScreenName"
        Me.ScreenName.ReadOnly = True
        Me.ScreenName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ScreenTier
        '
        Me.ScreenTier.HeaderText = "Screen Tier"
        Me.ScreenTier.Name = "ScreenTier"
        Me.ScreenTier.ReadOnly = True
        Me.ScreenTier.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'CellName
        '
        Me.CellName.HeaderText = "Button Text"
        Me.CellName.Name = "CellName"
        Me.CellName.ReadOnly = True
        Me.CellName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ScreenButtonId
        '
        Me.ScreenButtonId.HeaderText = "ScreenButtonId"
        Me.ScreenButtonId.Name = "ScreenButtonId"
        Me.ScreenButtonId.ReadOnly = True
        Me.ScreenButtonId.Visible = False
        '
        'Tiered
        '
        Me.Tiered.HeaderText = "Tiered"
        Me.Tiered.Name = "Tiered"
        Me.Tiered.Visible = False
        '
        'lblScrButtonMessage
        '
        Me.lblScrButtonMessage.AutoSize = True
        Me.lblScrButtonMessage.Location = New System.Drawing.Point(3, 160)
        Me.lblScrButtonMessage.Name = "lblScrButtonMessage"
        Me.lblScrButtonMessage.Size = New System.Drawing.Size(395, 15)
        Me.lblScrButtonMessage.TabIndex = 7
        Me.lblScrButtonMessage.Text = "Select the screen buttons you want to update along with this base button."
        '
        'MultiRecChangeButtonSaveExit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdNone)
        Me.Controls.Add(Me.cmdAll)
        Me.Controls.Add(Me.dgvScreenButtons)
        Me.Controls.Add(Me.lblScrButtonMessage)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MultiRecChangeButtonSaveExit"
        Me.Size = New System.Drawing.Size(601, 370)
        CType(Me.dgvScreenButtons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancel As TorreTo.Shell.CommandButton
    Friend WithEvents cmdSave As TorreTo.Shell.CommandButton
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn4 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdNone As System.Windows.Forms.Button
    Friend WithEvents cmdAll As System.Windows.Forms.Button
    Friend WithEvents dgvScreenButtons As System.Windows.Forms.DataGridView
    Friend WithEvents Selected As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ScreenName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ScreenTier As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CellName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ScreenButtonId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tiered As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents lblScrButtonMessage As System.Windows.Forms.Label

End Class
