<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaxTierEnterMenuTaxes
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
        Me.dgvMenuTax = New System.Windows.Forms.DataGridView()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.cmdAddMenu = New TorreTo.Shell.CommandButton()
        Me.lblHeader = New System.Windows.Forms.Label()
        CType(Me.dgvMenuTax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvMenuTax
        '
        Me.dgvMenuTax.AllowUserToAddRows = False
        Me.dgvMenuTax.AllowUserToDeleteRows = False
        Me.dgvMenuTax.AllowUserToResizeRows = False
        Me.dgvMenuTax.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMenuTax.BackgroundColor = System.Drawing.Color.White
        Me.dgvMenuTax.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvMenuTax.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMenuTax.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvMenuTax.Location = New System.Drawing.Point(3, 18)
        Me.dgvMenuTax.Name = "dgvMenuTax"
        Me.dgvMenuTax.RowHeadersVisible = False
        Me.dgvMenuTax.Size = New System.Drawing.Size(604, 210)
        Me.dgvMenuTax.TabIndex = 0
        '
        'lblNote
        '
        Me.lblNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNote.ForeColor = System.Drawing.Color.Red
        Me.lblNote.Location = New System.Drawing.Point(3, 231)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(604, 50)
        Me.lblNote.TabIndex = 1
        Me.lblNote.Text = "* No menus have been created."
        Me.lblNote.Visible = False
        '
        'cmdAddMenu
        '
        Me.cmdAddMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddMenu.BackColor = System.Drawing.Color.White
        Me.cmdAddMenu.ClickImage = Nothing
        Me.cmdAddMenu.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddMenu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddMenu.Image = Nothing
        Me.cmdAddMenu.Location = New System.Drawing.Point(3, 284)
        Me.cmdAddMenu.Name = "cmdAddMenu"
        Me.cmdAddMenu.Size = New System.Drawing.Size(604, 64)
        Me.cmdAddMenu.StretchToFit = True
        Me.cmdAddMenu.TabIndex = 2
        Me.cmdAddMenu.Text = "Add a menu"
        '
        'lblHeader
        '
        Me.lblHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeader.Location = New System.Drawing.Point(0, 0)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(610, 15)
        Me.lblHeader.TabIndex = 3
        Me.lblHeader.Text = "Select which taxes apply to this menu"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TaxTierEnterMenuTaxes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.cmdAddMenu)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.dgvMenuTax)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "TaxTierEnterMenuTaxes"
        Me.Size = New System.Drawing.Size(610, 353)
        CType(Me.dgvMenuTax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvMenuTax As System.Windows.Forms.DataGridView
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents cmdAddMenu As TorreTo.Shell.CommandButton
    Friend WithEvents lblHeader As System.Windows.Forms.Label

End Class
