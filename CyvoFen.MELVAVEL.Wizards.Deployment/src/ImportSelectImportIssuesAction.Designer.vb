<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportSelectImportIssuesAction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents dgIssueList As System.Windows.Forms.DataGridView
    Friend WithEvents clmnStatusType As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents clmnMessage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdContinueItemImport As TorreTo.Shell.CommandButton
    Friend WithEvents cmdCancelImport As TorreTo.Shell.CommandButton
    Friend WithEvents bwPopulateErrors As System.ComponentModel.BackgroundWorker

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgIssueList = New System.Windows.Forms.DataGridView
        Me.clmnStatusType = New System.Windows.Forms.DataGridViewImageColumn
        Me.clmnMessage = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdContinueItemImport = New TorreTo.Shell.CommandButton
        Me.cmdCancelImport = New TorreTo.Shell.CommandButton
        Me.bwPopulateErrors = New System.ComponentModel.BackgroundWorker
        CType(Me.dgIssueList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgIssueList
        '
        Me.dgIssueList.AllowUserToAddRows = False
        Me.dgIssueList.AllowUserToDeleteRows = False
        Me.dgIssueList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgIssueList.BackgroundColor = System.Drawing.Color.White
        Me.dgIssueList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgIssueList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnStatusType, Me.clmnMessage})
        Me.dgIssueList.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgIssueList.Location = New System.Drawing.Point(3, 3)
        Me.dgIssueList.Name = "dgIssueList"
        Me.dgIssueList.ReadOnly = True
        Me.dgIssueList.RowHeadersVisible = False
        Me.dgIssueList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgIssueList.Size = New System.Drawing.Size(461, 178)
        Me.dgIssueList.TabIndex = 0
        '
        'clmnStatusType
        '
        Me.clmnStatusType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.clmnStatusType.Frozen = True
        Me.clmnStatusType.HeaderText = "Type"
        Me.clmnStatusType.MinimumWidth = 48
        Me.clmnStatusType.Name = "clmnStatusType"
        Me.clmnStatusType.ReadOnly = True
        Me.clmnStatusType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmnStatusType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.clmnStatusType.Width = 48
        '
        'clmnMessage
        '
        Me.clmnMessage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmnMessage.HeaderText = "Message"
        Me.clmnMessage.Name = "clmnMessage"
        Me.clmnMessage.ReadOnly = True
        '
        'cmdContinueItemImport
        '
        Me.cmdContinueItemImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdContinueItemImport.BackColor = System.Drawing.Color.White
        Me.cmdContinueItemImport.ClickImage = Nothing
        Me.cmdContinueItemImport.Description = "Click to continue the item import, items with errors will not be imported."
        Me.cmdContinueItemImport.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdContinueItemImport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdContinueItemImport.Image = Nothing
        Me.cmdContinueItemImport.Location = New System.Drawing.Point(3, 187)
        Me.cmdContinueItemImport.Name = "cmdContinueItemImport"
        Me.cmdContinueItemImport.Size = New System.Drawing.Size(461, 64)
        Me.cmdContinueItemImport.StretchToFit = True
        Me.cmdContinueItemImport.TabIndex = 1
        Me.cmdContinueItemImport.Text = "Continue Anyway"
        '
        'cmdCancelImport
        '
        Me.cmdCancelImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelImport.BackColor = System.Drawing.Color.White
        Me.cmdCancelImport.ClickImage = Nothing
        Me.cmdCancelImport.Description = "Click to cancel the item import."
        Me.cmdCancelImport.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCancelImport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCancelImport.Image = Nothing
        Me.cmdCancelImport.Location = New System.Drawing.Point(3, 257)
        Me.cmdCancelImport.Name = "cmdCancelImport"
        Me.cmdCancelImport.Size = New System.Drawing.Size(461, 64)
        Me.cmdCancelImport.StretchToFit = True
        Me.cmdCancelImport.TabIndex = 2
        Me.cmdCancelImport.Text = "Cancel Item Import"
        '
        'bwPopulateErrors
        '
        Me.bwPopulateErrors.WorkerSupportsCancellation = True
        '
        'ImportSelectImportIssuesAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdCancelImport)
        Me.Controls.Add(Me.cmdContinueItemImport)
        Me.Controls.Add(Me.dgIssueList)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ImportSelectImportIssuesAction"
        Me.Size = New System.Drawing.Size(467, 324)
        CType(Me.dgIssueList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
