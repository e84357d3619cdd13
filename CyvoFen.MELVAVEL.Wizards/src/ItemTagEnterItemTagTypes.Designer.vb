<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemTagEnterItemTagTypes
    Inherits TorreTo.Shell.Wizard.WizardPage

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
        Me.lblItemTagTypes = New System.Windows.Forms.Label
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.dgvItemTagTypes = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnItemTagTypeNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnItemTagTypeName = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgvItemTagTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblItemTagTypes
        '
        Me.lblItemTagTypes.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblItemTagTypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemTagTypes.Location = New System.Drawing.Point(0, 0)
        Me.lblItemTagTypes.Name = "lblItemTagTypes"
        Me.lblItemTagTypes.Size = New System.Drawing.Size(300, 15)
        Me.lblItemTagTypes.TabIndex = 1
        Me.lblItemTagTypes.Text = "Add tag types"
        Me.lblItemTagTypes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(0, 303)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(297, 50)
        Me.lblErrorMessage.TabIndex = 6
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblDescription.Location = New System.Drawing.Point(0, 253)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(297, 50)
        Me.lblDescription.TabIndex = 5
        Me.lblDescription.Text = "Add tag types to generate a group of tags that can then have subtags added to the" & _
            "m to add extra informational data to items." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'dgvItemTagTypes
        '
        Me.dgvItemTagTypes.AllowUserToAddRows = False
        Me.dgvItemTagTypes.AllowUserToDeleteRows = False
        Me.dgvItemTagTypes.AllowUserToResizeColumns = False
        Me.dgvItemTagTypes.AllowUserToResizeRows = False
        Me.dgvItemTagTypes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvItemTagTypes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvItemTagTypes.BackgroundColor = System.Drawing.Color.White
        Me.dgvItemTagTypes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvItemTagTypes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemTagTypes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnItemTagTypeNumber, Me.clmnItemTagTypeName})
        Me.dgvItemTagTypes.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvItemTagTypes.Location = New System.Drawing.Point(3, 18)
        Me.dgvItemTagTypes.Name = "dgvItemTagTypes"
        Me.dgvItemTagTypes.Size = New System.Drawing.Size(294, 232)
        Me.dgvItemTagTypes.TabIndex = 9
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.DataGridViewTextBoxColumn1.FillWeight = 10.15228!
        Me.DataGridViewTextBoxColumn1.HeaderText = "#"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 3
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.FillWeight = 280.6753!
        Me.DataGridViewTextBoxColumn2.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 361
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.FillWeight = 9.172393!
        Me.DataGridViewTextBoxColumn3.HeaderText = "DisplayNumber"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 12
        '
        'clmnItemTagTypeNumber
        '
        Me.clmnItemTagTypeNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.clmnItemTagTypeNumber.FillWeight = 10.15228!
        Me.clmnItemTagTypeNumber.HeaderText = "#"
        Me.clmnItemTagTypeNumber.MaxInputLength = 16
        Me.clmnItemTagTypeNumber.Name = "clmnItemTagTypeNumber"
        Me.clmnItemTagTypeNumber.ReadOnly = True
        Me.clmnItemTagTypeNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmnItemTagTypeNumber.Width = 39
        '
        'clmnItemTagTypeName
        '
        Me.clmnItemTagTypeName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmnItemTagTypeName.FillWeight = 280.6753!
        Me.clmnItemTagTypeName.HeaderText = "Name"
        Me.clmnItemTagTypeName.Name = "clmnItemTagTypeName"
        '
        'ItemTagEnterItemTagTypes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.dgvItemTagTypes)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblItemTagTypes)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemTagEnterItemTagTypes"
        Me.Size = New System.Drawing.Size(300, 379)
        CType(Me.dgvItemTagTypes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblItemTagTypes As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents dgvItemTagTypes As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnItemTagTypeNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnItemTagTypeName As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
