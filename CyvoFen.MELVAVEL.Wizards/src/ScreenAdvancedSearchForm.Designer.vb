<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScreenAdvancedSearchForm
    Inherits System.Windows.Forms.Form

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
        Me.cmdDone = New System.Windows.Forms.Button
        Me.txtSearchText = New System.Windows.Forms.TextBox
        Me.cmbProject = New System.Windows.Forms.ComboBox
        Me.cmbScreenType = New System.Windows.Forms.ComboBox
        Me.cmdFind = New System.Windows.Forms.Button
        Me.cmbScreenTier = New System.Windows.Forms.ComboBox
        Me.lblLookIn = New System.Windows.Forms.Label
        Me.lblFind = New System.Windows.Forms.Label
        Me.lblType = New System.Windows.Forms.Label
        Me.lblWith = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdDone
        '
        Me.cmdDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDone.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdDone.Location = New System.Drawing.Point(335, 212)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(75, 23)
        Me.cmdDone.TabIndex = 9
        Me.cmdDone.Text = "&Done"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'txtSearchText
        '
        Me.txtSearchText.Location = New System.Drawing.Point(12, 27)
        Me.txtSearchText.MaxLength = 254
        Me.txtSearchText.Name = "txtSearchText"
        Me.txtSearchText.Size = New System.Drawing.Size(398, 23)
        Me.txtSearchText.TabIndex = 1
        '
        'cmbProject
        '
        Me.cmbProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProject.FormattingEnabled = True
        Me.cmbProject.Location = New System.Drawing.Point(12, 119)
        Me.cmbProject.Name = "cmbProject"
        Me.cmbProject.Size = New System.Drawing.Size(398, 23)
        Me.cmbProject.TabIndex = 5
        '
        'cmbScreenType
        '
        Me.cmbScreenType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScreenType.FormattingEnabled = True
        Me.cmbScreenType.Location = New System.Drawing.Point(12, 73)
        Me.cmbScreenType.Name = "cmbScreenType"
        Me.cmbScreenType.Size = New System.Drawing.Size(398, 23)
        Me.cmbScreenType.TabIndex = 3
        '
        'cmdFind
        '
        Me.cmdFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFind.Location = New System.Drawing.Point(254, 212)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(75, 23)
        Me.cmdFind.TabIndex = 8
        Me.cmdFind.Text = "&Find"
        Me.cmdFind.UseVisualStyleBackColor = True
        '
        'cmbScreenTier
        '
        Me.cmbScreenTier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScreenTier.FormattingEnabled = True
        Me.cmbScreenTier.Location = New System.Drawing.Point(12, 166)
        Me.cmbScreenTier.Name = "cmbScreenTier"
        Me.cmbScreenTier.Size = New System.Drawing.Size(398, 23)
        Me.cmbScreenTier.TabIndex = 7
        '
        'lblLookIn
        '
        Me.lblLookIn.AutoSize = True
        Me.lblLookIn.Location = New System.Drawing.Point(12, 101)
        Me.lblLookIn.Name = "lblLookIn"
        Me.lblLookIn.Size = New System.Drawing.Size(49, 15)
        Me.lblLookIn.TabIndex = 4
        Me.lblLookIn.Text = "&Look in:"
        '
        'lblFind
        '
        Me.lblFind.AutoSize = True
        Me.lblFind.Location = New System.Drawing.Point(12, 9)
        Me.lblFind.Name = "lblFind"
        Me.lblFind.Size = New System.Drawing.Size(62, 15)
        Me.lblFind.TabIndex = 0
        Me.lblFind.Text = "Fi&nd what:"
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(12, 55)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(49, 15)
        Me.lblType.TabIndex = 2
        Me.lblType.Text = "Of &type:"
        '
        'lblWith
        '
        Me.lblWith.AutoSize = True
        Me.lblWith.Location = New System.Drawing.Point(12, 148)
        Me.lblWith.Name = "lblWith"
        Me.lblWith.Size = New System.Drawing.Size(96, 15)
        Me.lblWith.TabIndex = 6
        Me.lblWith.Text = "&With buttons on:"
        '
        'ScreenAdvancedSearchForm
        '
        Me.AcceptButton = Me.cmdFind
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdDone
        Me.ClientSize = New System.Drawing.Size(422, 247)
        Me.Controls.Add(Me.txtSearchText)
        Me.Controls.Add(Me.cmbProject)
        Me.Controls.Add(Me.cmbScreenType)
        Me.Controls.Add(Me.cmbScreenTier)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.lblWith)
        Me.Controls.Add(Me.lblLookIn)
        Me.Controls.Add(Me.lblFind)
        Me.Controls.Add(Me.lblType)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ScreenAdvancedSearchForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Advanced Find"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    Friend WithEvents txtSearchText As System.Windows.Forms.TextBox
    Friend WithEvents cmbProject As System.Windows.Forms.ComboBox
    Friend WithEvents cmbScreenType As System.Windows.Forms.ComboBox
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents cmbScreenTier As System.Windows.Forms.ComboBox
    Friend WithEvents lblLookIn As System.Windows.Forms.Label
    Friend WithEvents lblFind As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblWith As System.Windows.Forms.Label
End Class
