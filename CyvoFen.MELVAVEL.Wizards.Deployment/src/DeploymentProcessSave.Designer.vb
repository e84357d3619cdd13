<System.ComponentModel.ToolboxItem(False)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeploymentProcessSave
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
        Me.cmdFinish = New TorreTo.Shell.CommandButton()
        Me.dgvMessages = New System.Windows.Forms.DataGridView()
        Me.clmnStatusImage = New System.Windows.Forms.DataGridViewImageColumn()
        Me.clmnMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvMessages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdFinish
        '
        Me.cmdFinish.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdFinish.BackColor = System.Drawing.Color.White
        Me.cmdFinish.ClickImage = Nothing
        Me.cmdFinish.Description = "The export is complete, click here to close this window."
        Me.cmdFinish.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdFinish.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdFinish.Image = Nothing
        Me.cmdFinish.Location = New System.Drawing.Point(3, 279)
        Me.cmdFinish.Name = "cmdFinish"
        Me.cmdFinish.Size = New System.Drawing.Size(461, 64)
        Me.cmdFinish.StretchToFit = True
        Me.cmdFinish.TabIndex = 1
        Me.cmdFinish.Text = "Close"
        '
        'dgvMessages
        '
        Me.dgvMessages.AllowUserToAddRows = False
        Me.dgvMessages.AllowUserToDeleteRows = False
        Me.dgvMessages.AllowUserToResizeColumns = False
        Me.dgvMessages.AllowUserToResizeRows = False
        Me.dgvMessages.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMessages.BackgroundColor = System.Drawing.Color.White
        Me.dgvMessages.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvMessages.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMessages.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnStatusImage, Me.clmnMessage})
        Me.dgvMessages.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvMessages.Location = New System.Drawing.Point(3, 3)
        Me.dgvMessages.Name = "dgvMessages"
        Me.dgvMessages.RowHeadersVisible = False
        Me.dgvMessages.Size = New System.Drawing.Size(461, 270)
        Me.dgvMessages.TabIndex = 0
        '
        'clmnStatusImage
        '
        Me.clmnStatusImage.Frozen = True
        Me.clmnStatusImage.HeaderText = ""
        Me.clmnStatusImage.Name = "clmnStatusImage"
        Me.clmnStatusImage.ReadOnly = True
        Me.clmnStatusImage.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clmnStatusImage.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.clmnStatusImage.Width = 20
        '
        'clmnMessage
        '
        Me.clmnMessage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmnMessage.HeaderText = "Message"
        Me.clmnMessage.Name = "clmnMessage"
        Me.clmnMessage.ReadOnly = True
        '
        'DeploymentProcessSave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.dgvMessages)
        Me.Controls.Add(Me.cmdFinish)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DeploymentProcessSave"
        Me.Size = New System.Drawing.Size(467, 346)
        CType(Me.dgvMessages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdFinish As TorreTo.Shell.CommandButton
    Friend WithEvents dgvMessages As System.Windows.Forms.DataGridView
    Friend WithEvents clmnStatusImage As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents clmnMessage As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
