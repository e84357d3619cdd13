<System.ComponentModel.ToolboxItem(False)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuSetScreenNumbers
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'Control overrides dispose to clean up the component list.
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
        Me.lblScreenNumbers = New System.Windows.Forms.Label
        Me.dgvScreens = New System.Windows.Forms.DataGridView
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.lblErrorText = New System.Windows.Forms.Label
        CType(Me.dgvScreens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblScreenNumbers
        '
        Me.lblScreenNumbers.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblScreenNumbers.Location = New System.Drawing.Point(0, 0)
        Me.lblScreenNumbers.Name = "lblScreenNumbers"
        Me.lblScreenNumbers.Size = New System.Drawing.Size(467, 43)
        Me.lblScreenNumbers.TabIndex = 0
        Me.lblScreenNumbers.Text = "Optionally you can set static POSitouch screen numbers for any screen. The most c" & _
            "ommon reason to do this is for integration with on-line ordering systems."
        Me.lblScreenNumbers.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvScreens
        '
        Me.dgvScreens.AllowUserToAddRows = False
        Me.dgvScreens.AllowUserToDeleteRows = False
        Me.dgvScreens.AllowUserToResizeRows = False
        Me.dgvScreens.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvScreens.BackgroundColor = System.Drawing.Color.White
        Me.dgvScreens.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvScreens.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvScreens.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvScreens.Location = New System.Drawing.Point(3, 46)
        Me.dgvScreens.MultiSelect = False
        Me.dgvScreens.Name = "dgvScreens"
        Me.dgvScreens.RowHeadersVisible = False
        Me.dgvScreens.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvScreens.Size = New System.Drawing.Size(464, 256)
        Me.dgvScreens.TabIndex = 1
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 331)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(467, 15)
        Me.lnkHelp.TabIndex = 4
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "Polish this"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkHelp.Visible = False
        '
        'lblErrorText
        '
        Me.lblErrorText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorText.ForeColor = System.Drawing.Color.Red
        Me.lblErrorText.Location = New System.Drawing.Point(-3, 323)
        Me.lblErrorText.Name = "lblErrorText"
        Me.lblErrorText.Size = New System.Drawing.Size(461, 23)
        Me.lblErrorText.TabIndex = 15
        '
        'MenuSetScreenNumbers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorText)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.dgvScreens)
        Me.Controls.Add(Me.lblScreenNumbers)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuSetScreenNumbers"
        Me.Size = New System.Drawing.Size(467, 346)
        CType(Me.dgvScreens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblScreenNumbers As System.Windows.Forms.Label
    Friend WithEvents dgvScreens As System.Windows.Forms.DataGridView
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents lblErrorText As System.Windows.Forms.Label

End Class
