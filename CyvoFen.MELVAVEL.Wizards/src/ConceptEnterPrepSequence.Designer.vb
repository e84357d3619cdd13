<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ConceptEnterPrepSequence
#Region " Component Designer generated code "

    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

    'Component Designer generated code
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.dgvPrepSequences = New System.Windows.Forms.DataGridView()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblPrepSequence = New System.Windows.Forms.Label()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.PrepSequenceNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrepSequenceName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvPrepSequences, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 230)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(311, 50)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'dgvPrepSequences
        '
        Me.dgvPrepSequences.AllowUserToResizeColumns = False
        Me.dgvPrepSequences.AllowUserToResizeRows = False
        Me.dgvPrepSequences.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPrepSequences.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPrepSequences.BackgroundColor = System.Drawing.Color.White
        Me.dgvPrepSequences.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPrepSequences.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPrepSequences.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PrepSequenceNumber, Me.PrepSequenceName})
        Me.dgvPrepSequences.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvPrepSequences.Location = New System.Drawing.Point(3, 18)
        Me.dgvPrepSequences.Name = "dgvPrepSequences"
        Me.dgvPrepSequences.Size = New System.Drawing.Size(311, 150)
        Me.dgvPrepSequences.TabIndex = 1
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDescription.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblDescription.Location = New System.Drawing.Point(3, 180)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(311, 50)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Create up to 10 prep sequences."
        '
        'lblPrepSequence
        '
        Me.lblPrepSequence.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPrepSequence.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrepSequence.Location = New System.Drawing.Point(0, 0)
        Me.lblPrepSequence.Name = "lblPrepSequence"
        Me.lblPrepSequence.Size = New System.Drawing.Size(317, 15)
        Me.lblPrepSequence.TabIndex = 0
        Me.lblPrepSequence.Text = "Add prep sequences"
        Me.lblPrepSequence.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 295)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(317, 15)
        Me.lnkHelp.TabIndex = 4
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "What are prep sequences?"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrepSequenceNumber
        '
        Me.PrepSequenceNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.PrepSequenceNumber.HeaderText = "Number"
        Me.PrepSequenceNumber.MaxInputLength = 8
        Me.PrepSequenceNumber.Name = "PrepSequenceNumber"
        Me.PrepSequenceNumber.ReadOnly = True
        Me.PrepSequenceNumber.Visible = False
        '
        'PrepSequenceName
        '
        Me.PrepSequenceName.HeaderText = "Name"
        Me.PrepSequenceName.MaxInputLength = 8
        Me.PrepSequenceName.Name = "PrepSequenceName"
        '
        'ConceptEnterPrepSequence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.lblPrepSequence)
        Me.Controls.Add(Me.dgvPrepSequences)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblDescription)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConceptEnterPrepSequence"
        Me.Size = New System.Drawing.Size(317, 310)
        CType(Me.dgvPrepSequences, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents dgvPrepSequences As System.Windows.Forms.DataGridView
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblPrepSequence As System.Windows.Forms.Label
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents PrepSequenceNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrepSequenceName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
