<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class CouponSelectGeneralMultiplierButton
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
        Me.lblNote = New System.Windows.Forms.Label()
        Me.txtSearchWords = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblButtonName = New System.Windows.Forms.Label()
        Me.dgvButtons = New System.Windows.Forms.DataGridView()
        CType(Me.dgvButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'lblNote
        Me.lblNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNote.ForeColor = System.Drawing.Color.Red
        Me.lblNote.Location = New System.Drawing.Point(3, 307)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(727, 50)
        Me.lblNote.TabIndex = 4
        Me.lblNote.Text = "* No coupons have been created."
        Me.lblNote.Visible = False
        'txtSearchWords
        Me.txtSearchWords.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchWords.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSearchWords.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSearchWords.Border.Class = "TextBoxBorder"
        Me.txtSearchWords.Location = New System.Drawing.Point(3, 18)
        Me.txtSearchWords.MaxLength = 15
        Me.txtSearchWords.Name = "txtSearchWords"
        Me.txtSearchWords.Size = New System.Drawing.Size(727, 23)
        Me.txtSearchWords.TabIndex = 1
        'lblButtonName
        Me.lblButtonName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblButtonName.Location = New System.Drawing.Point(0, 0)
        Me.lblButtonName.Name = "lblButtonName"
        Me.lblButtonName.Size = New System.Drawing.Size(733, 15)
        Me.lblButtonName.TabIndex = 0
        Me.lblButtonName.Text = "Search by modifier group name, button name or description"
        Me.lblButtonName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'dgvButtons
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
        Me.dgvButtons.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvButtons.Location = New System.Drawing.Point(3, 47)
        Me.dgvButtons.Name = "dgvButtons"
        Me.dgvButtons.RowHeadersVisible = False
        Me.dgvButtons.Size = New System.Drawing.Size(727, 248)
        Me.dgvButtons.TabIndex = 3
        'CouponSelectGeneralMultiplierButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.dgvButtons)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.txtSearchWords)
        Me.Controls.Add(Me.lblButtonName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponSelectGeneralMultiplierButton"
        Me.Size = New System.Drawing.Size(733, 368)
        CType(Me.dgvButtons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents txtSearchWords As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblButtonName As System.Windows.Forms.Label
    Friend WithEvents dgvButtons As System.Windows.Forms.DataGridView
End Class
