<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SiteSelectPrepSequences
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
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.dgvPrepSequences = New System.Windows.Forms.DataGridView()
        Me.PrepSequenceEnable = New System.Windows.Forms.DataGridViewImageColumn()
        Me.PrepSequenceName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrepSequenceNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrepSequenceId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrepSequenceDisabled = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblPrepSequences = New System.Windows.Forms.Label()
        CType(Me.dgvPrepSequences, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 361)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(225, 34)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'dgvPrepSequences
        '
        Me.dgvPrepSequences.AllowUserToAddRows = False
        Me.dgvPrepSequences.AllowUserToDeleteRows = False
        Me.dgvPrepSequences.AllowUserToResizeColumns = False
        Me.dgvPrepSequences.AllowUserToResizeRows = False
        Me.dgvPrepSequences.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPrepSequences.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPrepSequences.BackgroundColor = System.Drawing.Color.White
        Me.dgvPrepSequences.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPrepSequences.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPrepSequences.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PrepSequenceEnable, Me.PrepSequenceName, Me.PrepSequenceNumber, Me.PrepSequenceId, Me.PrepSequenceDisabled})
        Me.dgvPrepSequences.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvPrepSequences.Location = New System.Drawing.Point(3, 18)
        Me.dgvPrepSequences.Name = "dgvPrepSequences"
        Me.dgvPrepSequences.RowHeadersVisible = False
        Me.dgvPrepSequences.Size = New System.Drawing.Size(225, 328)
        Me.dgvPrepSequences.TabIndex = 1
        '
        'PrepSequenceEnable
        '
        Me.PrepSequenceEnable.HeaderText = "Status"
        Me.PrepSequenceEnable.Width = 18
        Me.PrepSequenceEnable.Name = "PrepSequenceEnable"
        '
        'PrepSequenceName
        '
        Me.PrepSequenceName.HeaderText = "Name"
        Me.PrepSequenceName.Width = 150
        Me.PrepSequenceName.Name = "PrepSequenceName"
        Me.PrepSequenceName.ReadOnly = True
        '
        'PrepSequenceNumber
        '
        Me.PrepSequenceNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.PrepSequenceNumber.Width = 50
        Me.PrepSequenceNumber.HeaderText = "Number"
        Me.PrepSequenceNumber.Name = "PrepSequenceNumber"
        '
        'PrepSequenceId
        '
        Me.PrepSequenceId.HeaderText = ""
        Me.PrepSequenceId.Name = "PrepSequenceId"
        Me.PrepSequenceId.Visible = False
        '
        'PrepSequenceDisabled
        '
        Me.PrepSequenceDisabled.Name = "PrepSequenceDisabled"
        Me.PrepSequenceDisabled.Visible = False
        '
        'lblPrepSequences
        '
        Me.lblPrepSequences.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPrepSequences.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrepSequences.Location = New System.Drawing.Point(0, 0)
        Me.lblPrepSequences.Name = "lblPrepSequences"
        Me.lblPrepSequences.Size = New System.Drawing.Size(230, 15)
        Me.lblPrepSequences.TabIndex = 0
        Me.lblPrepSequences.Text = "Click on status image to change status"
        Me.lblPrepSequences.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SiteSelectPrepSequences
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.dgvPrepSequences)
        Me.Controls.Add(Me.lblPrepSequences)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SiteSelectPrepSequences"
        Me.Size = New System.Drawing.Size(230, 386)
        CType(Me.dgvPrepSequences, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents dgvPrepSequences As System.Windows.Forms.DataGridView
    Friend WithEvents lblPrepSequences As System.Windows.Forms.Label
    Friend WithEvents PrepSequenceEnable As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents PrepSequenceName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrepSequenceNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrepSequenceId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrepSequenceDisabled As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
