<System.ComponentModel.ToolboxItem(False)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonEnterLanguageText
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
        Me.lnkHelpText = New System.Windows.Forms.LinkLabel
        Me.dgvLanguageStrings = New System.Windows.Forms.DataGridView
        Me.clmnLanguageId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnLanguageName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnItemName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnItemId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnButtonDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnButtonName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblHeaderText = New System.Windows.Forms.Label
        CType(Me.dgvLanguageStrings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lnkHelpText
        '
        Me.lnkHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpText.Location = New System.Drawing.Point(0, 207)
        Me.lnkHelpText.Name = "lnkHelpText"
        Me.lnkHelpText.Size = New System.Drawing.Size(404, 15)
        Me.lnkHelpText.TabIndex = 3
        Me.lnkHelpText.TabStop = True
        Me.lnkHelpText.Text = "How are item languages used?"
        '
        'dgvLanguageStrings
        '
        Me.dgvLanguageStrings.AllowUserToAddRows = False
        Me.dgvLanguageStrings.AllowUserToDeleteRows = False
        Me.dgvLanguageStrings.AllowUserToResizeRows = False
        Me.dgvLanguageStrings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvLanguageStrings.BackgroundColor = System.Drawing.Color.White
        Me.dgvLanguageStrings.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvLanguageStrings.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLanguageStrings.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnItemId, Me.clmnButtonName, Me.clmnLanguageId, Me.clmnLanguageName, Me.clmnItemName, Me.clmnButtonDescription})
        Me.dgvLanguageStrings.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvLanguageStrings.Location = New System.Drawing.Point(3, 18)
        Me.dgvLanguageStrings.MultiSelect = False
        Me.dgvLanguageStrings.Name = "dgvLanguageStrings"
        Me.dgvLanguageStrings.RowHeadersVisible = False
        Me.dgvLanguageStrings.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvLanguageStrings.Size = New System.Drawing.Size(398, 150)
        Me.dgvLanguageStrings.TabIndex = 1
        '
        'clmnItemId
        '
        Me.clmnItemId.HeaderText = "ItemId"
        Me.clmnItemId.MaxInputLength = 254
        Me.clmnItemId.Name = "clmnItemId"
        Me.clmnItemId.ReadOnly = True
        Me.clmnItemId.Visible = False
        '
        'clmnButtonName
        '
        Me.clmnButtonName.HeaderText = "Button Name"
        Me.clmnButtonName.MaxInputLength = 254
        Me.clmnButtonName.Name = "clmnButtonName"
        Me.clmnButtonName.ReadOnly = False
        Me.clmnButtonName.Visible = True
        '
        'clmnLanguageId
        '
        Me.clmnLanguageId.HeaderText = "LanguageId"
        Me.clmnLanguageId.MaxInputLength = 254
        Me.clmnLanguageId.Name = "clmnLanguageId"
        Me.clmnLanguageId.ReadOnly = True
        Me.clmnLanguageId.Visible = False
        '
        'clmnLanguageName
        '
        Me.clmnLanguageName.HeaderText = "Language"
        Me.clmnLanguageName.Name = "clmnLanguageName"
        Me.clmnLanguageName.ReadOnly = True
        Me.clmnLanguageName.Width = 80
        '
        'clmnItemName
        '
        Me.clmnItemName.HeaderText = "Name"
        Me.clmnItemName.MaxInputLength = 999
        Me.clmnItemName.Name = "clmnItemName"
        Me.clmnItemName.Width = 200
        '
        'clmnButtonDescription
        '
        Me.clmnButtonDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmnButtonDescription.HeaderText = "Description"
        Me.clmnButtonDescription.Name = "clmnButtonDescription"
        Me.clmnButtonDescription.ReadOnly = True
        '
        'lblHeaderText
        '
        Me.lblHeaderText.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeaderText.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderText.Name = "lblHeaderText"
        Me.lblHeaderText.Size = New System.Drawing.Size(404, 15)
        Me.lblHeaderText.TabIndex = 0
        Me.lblHeaderText.Text = "Enter the button name for each language"
        Me.lblHeaderText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonEnterLanguageText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelpText)
        Me.Controls.Add(Me.dgvLanguageStrings)
        Me.Controls.Add(Me.lblHeaderText)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonEnterLanguageText"
        Me.Size = New System.Drawing.Size(404, 222)
        CType(Me.dgvLanguageStrings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkHelpText As System.Windows.Forms.LinkLabel
    Friend WithEvents dgvLanguageStrings As System.Windows.Forms.DataGridView
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label
    Friend WithEvents clmnLanguageId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnLanguageName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnButtonDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnButtonName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnItemId As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
