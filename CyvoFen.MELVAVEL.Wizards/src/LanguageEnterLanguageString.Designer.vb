<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LanguageEnterLanguageString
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
        Me.lblNote = New System.Windows.Forms.Label()
        Me.lblNameInformation = New System.Windows.Forms.Label()
        Me.lnkHelpText = New System.Windows.Forms.LinkLabel()
        Me.lblHeaderText = New System.Windows.Forms.Label()
        Me.dgvLanguageStrings = New System.Windows.Forms.DataGridView()
        Me.clmnLanguageId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnLanguageName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvLanguageStrings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblNote
        '
        Me.lblNote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNote.ForeColor = System.Drawing.Color.Red
        Me.lblNote.Location = New System.Drawing.Point(3, 230)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(312, 50)
        Me.lblNote.TabIndex = 3
        Me.lblNote.Text = "* No languages have been created."
        Me.lblNote.Visible = False
        '
        'lblNameInformation
        '
        Me.lblNameInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNameInformation.Location = New System.Drawing.Point(3, 180)
        Me.lblNameInformation.Name = "lblNameInformation"
        Me.lblNameInformation.Size = New System.Drawing.Size(312, 50)
        Me.lblNameInformation.TabIndex = 2
        Me.lblNameInformation.Text = "Assigning a name to the item in another language is optional. Items that are blan" & _
            "k will be exported using the default English name."
        '
        'lnkHelpText
        '
        Me.lnkHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpText.Location = New System.Drawing.Point(0, 278)
        Me.lnkHelpText.Name = "lnkHelpText"
        Me.lnkHelpText.Size = New System.Drawing.Size(318, 15)
        Me.lnkHelpText.TabIndex = 4
        Me.lnkHelpText.TabStop = True
        Me.lnkHelpText.Text = "How are item languages used?"
        '
        'lblHeaderText
        '
        Me.lblHeaderText.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeaderText.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderText.Name = "lblHeaderText"
        Me.lblHeaderText.Size = New System.Drawing.Size(318, 15)
        Me.lblHeaderText.TabIndex = 0
        Me.lblHeaderText.Text = "Enter"
        Me.lblHeaderText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvLanguageStrings
        '
        Me.dgvLanguageStrings.AllowUserToAddRows = False
        Me.dgvLanguageStrings.AllowUserToDeleteRows = False
        Me.dgvLanguageStrings.AllowUserToResizeRows = False
        Me.dgvLanguageStrings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLanguageStrings.BackgroundColor = System.Drawing.Color.White
        Me.dgvLanguageStrings.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvLanguageStrings.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLanguageStrings.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnLanguageId, Me.clmnLanguageName, Me.clmnItemName})
        Me.dgvLanguageStrings.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvLanguageStrings.Location = New System.Drawing.Point(3, 18)
        Me.dgvLanguageStrings.MultiSelect = False
        Me.dgvLanguageStrings.Name = "dgvLanguageStrings"
        Me.dgvLanguageStrings.RowHeadersVisible = False
        Me.dgvLanguageStrings.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvLanguageStrings.Size = New System.Drawing.Size(312, 150)
        Me.dgvLanguageStrings.TabIndex = 1
        '
        'clmnLanguageId
        '
        Me.clmnLanguageId.HeaderText = "LanguageId"
        Me.clmnLanguageId.Name = "clmnLanguageId"
        Me.clmnLanguageId.ReadOnly = True
        Me.clmnLanguageId.Visible = False
        '
        'clmnLanguageName
        '
        Me.clmnLanguageName.HeaderText = "Language"
        Me.clmnLanguageName.MaxInputLength = 254
        Me.clmnLanguageName.Name = "clmnLanguageName"
        Me.clmnLanguageName.ReadOnly = True
        Me.clmnLanguageName.Width = 80
        '
        'clmnItemName
        '
        Me.clmnItemName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmnItemName.HeaderText = "Name"
        Me.clmnItemName.MaxInputLength = 999
        Me.clmnItemName.Name = "clmnItemName"
        '
        'LanguageEnterLanguageString
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.lblNameInformation)
        Me.Controls.Add(Me.lnkHelpText)
        Me.Controls.Add(Me.lblHeaderText)
        Me.Controls.Add(Me.dgvLanguageStrings)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "LanguageEnterLanguageString"
        Me.Size = New System.Drawing.Size(318, 293)
        CType(Me.dgvLanguageStrings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents lblNameInformation As System.Windows.Forms.Label
    Friend WithEvents lnkHelpText As System.Windows.Forms.LinkLabel
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label
    Friend WithEvents dgvLanguageStrings As System.Windows.Forms.DataGridView
    Friend WithEvents clmnLanguageId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnLanguageName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnItemName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
