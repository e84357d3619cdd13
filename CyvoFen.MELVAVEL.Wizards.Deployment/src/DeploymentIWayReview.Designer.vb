<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class DeploymentIWayReview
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
        Me.dgvSearchResults = New System.Windows.Forms.DataGridView()
        Me.lblReview1 = New System.Windows.Forms.Label()
        Me.lblWorkstations = New System.Windows.Forms.Label()
        Me.lblClickNext = New System.Windows.Forms.Label()
        Me.lblReview2 = New System.Windows.Forms.Label()
        CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvSearchResults
        '
        Me.dgvSearchResults.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgvSearchResults.AllowUserToAddRows = False
        Me.dgvSearchResults.AllowUserToDeleteRows = False
        Me.dgvSearchResults.AllowUserToResizeRows = False
        Me.dgvSearchResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvSearchResults.BackgroundColor = System.Drawing.Color.White
        Me.dgvSearchResults.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearchResults.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvSearchResults.Location = New System.Drawing.Point(0, 157)
        Me.dgvSearchResults.MultiSelect = False
        Me.dgvSearchResults.Name = "dgvSearchResults"
        Me.dgvSearchResults.ReadOnly = True
        Me.dgvSearchResults.RowHeadersVisible = False
        Me.dgvSearchResults.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchResults.Size = New System.Drawing.Size(621, 180)
        Me.dgvSearchResults.TabIndex = 10
        '
        'lblReview1
        '
        Me.lblReview1.AutoSize = True
        Me.lblReview1.Location = New System.Drawing.Point(3, 0)
        Me.lblReview1.Name = "lblReview1"
        Me.lblReview1.Size = New System.Drawing.Size(107, 120)
        Me.lblReview1.TabIndex = 11
        Me.lblReview1.Text = "Site" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     -Site Name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Schedule" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     -Date and Time" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "App" & _
            "lications" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     -POSdrvr" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblWorkstations
        '
        Me.lblWorkstations.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWorkstations.AutoSize = True
        Me.lblWorkstations.Location = New System.Drawing.Point(-3, 129)
        Me.lblWorkstations.Name = "lblWorkstations"
        Me.lblWorkstations.Size = New System.Drawing.Size(312, 15)
        Me.lblWorkstations.TabIndex = 12
        Me.lblWorkstations.Text = "The sites listed below will be affected by this deployment"
        '
        'lblClickNext
        '
        Me.lblClickNext.AutoSize = True
        Me.lblClickNext.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblClickNext.Location = New System.Drawing.Point(0, 352)
        Me.lblClickNext.Name = "lblClickNext"
        Me.lblClickNext.Size = New System.Drawing.Size(217, 15)
        Me.lblClickNext.TabIndex = 13
        Me.lblClickNext.Text = "Click next to generate  the deployment."
        '
        'lblReview2
        '
        Me.lblReview2.AutoSize = True
        Me.lblReview2.Location = New System.Drawing.Point(322, 0)
        Me.lblReview2.Name = "lblReview2"
        Me.lblReview2.Size = New System.Drawing.Size(107, 120)
        Me.lblReview2.TabIndex = 14
        Me.lblReview2.Text = "Site" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     -Site Name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Schedule" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     -Date and Time" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "App" & _
            "lications" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     -POSdrvr" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'DeploymentIWayReview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblReview2)
        Me.Controls.Add(Me.lblClickNext)
        Me.Controls.Add(Me.lblWorkstations)
        Me.Controls.Add(Me.lblReview1)
        Me.Controls.Add(Me.dgvSearchResults)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DeploymentIWayReview"
        Me.Size = New System.Drawing.Size(621, 367)
        CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvSearchResults As System.Windows.Forms.DataGridView
    Friend WithEvents lblReview1 As System.Windows.Forms.Label
    Friend WithEvents lblWorkstations As System.Windows.Forms.Label
    Friend WithEvents lblClickNext As System.Windows.Forms.Label
    Friend WithEvents lblReview2 As System.Windows.Forms.Label
End Class
