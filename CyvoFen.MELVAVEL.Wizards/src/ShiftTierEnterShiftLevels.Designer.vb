<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ShiftTierEnterShiftLevels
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
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.dgvShiftLevels = New System.Windows.Forms.DataGridView()
        Me.ShiftNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ShiftName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lnkHelpText = New System.Windows.Forms.LinkLabel()
        CType(Me.dgvShiftLevels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(3, 0)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(380, 30)
        Me.lblDescription.TabIndex = 0
        Me.lblDescription.Text = "Name each shift of this tier (up to eight)."
        '
        'dgvShiftLevels
        '
        Me.dgvShiftLevels.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvShiftLevels.AllowUserToAddRows = True
        Me.dgvShiftLevels.AllowUserToDeleteRows = True
        Me.dgvShiftLevels.BackgroundColor = System.Drawing.Color.White
        Me.dgvShiftLevels.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvShiftLevels.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ShiftNumber, Me.ShiftName})
        Me.dgvShiftLevels.RowHeadersVisible = False
        Me.dgvShiftLevels.Location = New System.Drawing.Point(3, 33)
        Me.dgvShiftLevels.Name = "dgvShiftLevels"
        Me.dgvShiftLevels.Size = New System.Drawing.Size(380, 180)
        Me.dgvShiftLevels.TabIndex = 1
        '
        'ShiftNumber
        '
        Me.ShiftNumber.HeaderText = "Number"
        Me.ShiftNumber.Name = "ShiftNumber"
        Me.ShiftNumber.ReadOnly = True
        '
        'ShiftName
        '
        Me.ShiftName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ShiftName.HeaderText = "Shift"
        Me.ShiftName.Name = "ShiftName"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Visible = False
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 216)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(380, 50)
        Me.lblErrorMessage.TabIndex = 2
        Me.lblErrorMessage.Text = "[Error Message]"
        '
        'lnkHelpText
        '
        Me.lnkHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpText.TabStop = True
        Me.lnkHelpText.Name = "lnkHelpText"
        Me.lnkHelpText.Size = New System.Drawing.Size(380, 15)
        Me.lnkHelpText.TabIndex = 3
        Me.lnkHelpText.Text = "How are shifts used?"
        '
        'ShiftTierEnterShiftLevels
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelpText)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.dgvShiftLevels)
        Me.Controls.Add(Me.lblDescription)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Size = New System.Drawing.Size(386, 300)
        Me.Name = "ShiftTierEnterShiftLevels"
        CType(Me.dgvShiftLevels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents dgvShiftLevels As System.Windows.Forms.DataGridView
    Friend WithEvents ShiftNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ShiftName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lnkHelpText As System.Windows.Forms.LinkLabel

End Class
