<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SiteAdvancedSearchForm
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
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.txtSearchText = New System.Windows.Forms.TextBox()
        Me.cmbSiteGroup = New System.Windows.Forms.ComboBox()
        Me.cmdFind = New System.Windows.Forms.Button()
        Me.cmbProject = New System.Windows.Forms.ComboBox()
        Me.lblLookIn = New System.Windows.Forms.Label()
        Me.lblFind = New System.Windows.Forms.Label()
        Me.cmbTierType = New System.Windows.Forms.ComboBox()
        Me.lblIncludeInTier = New System.Windows.Forms.Label()
        Me.cmbTier = New System.Windows.Forms.ComboBox()
        Me.cmbState = New System.Windows.Forms.ComboBox()
        Me.lblLocatedIn = New System.Windows.Forms.Label()
        Me.cmbCity = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'cmdDone
        '
        Me.cmdDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDone.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdDone.Location = New System.Drawing.Point(335, 295)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(75, 23)
        Me.cmdDone.TabIndex = 22
        Me.cmdDone.Text = "&Done"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'txtSearchText
        '
        Me.txtSearchText.Location = New System.Drawing.Point(12, 27)
        Me.txtSearchText.Name = "txtSearchText"
        Me.txtSearchText.Size = New System.Drawing.Size(398, 23)
        Me.txtSearchText.TabIndex = 14
        '
        'cmbSiteGroup
        '
        Me.cmbSiteGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteGroup.FormattingEnabled = True
        Me.cmbSiteGroup.Location = New System.Drawing.Point(12, 74)
        Me.cmbSiteGroup.Name = "cmbSiteGroup"
        Me.cmbSiteGroup.Size = New System.Drawing.Size(398, 23)
        Me.cmbSiteGroup.TabIndex = 16
        '
        'cmdFind
        '
        Me.cmdFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFind.Location = New System.Drawing.Point(254, 295)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(75, 23)
        Me.cmdFind.TabIndex = 19
        Me.cmdFind.Text = "&Find"
        Me.cmdFind.UseVisualStyleBackColor = True
        '
        'cmbProject
        '
        Me.cmbProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProject.FormattingEnabled = True
        Me.cmbProject.Location = New System.Drawing.Point(12, 103)
        Me.cmbProject.Name = "cmbProject"
        Me.cmbProject.Size = New System.Drawing.Size(398, 23)
        Me.cmbProject.TabIndex = 17
        '
        'lblLookIn
        '
        Me.lblLookIn.AutoSize = True
        Me.lblLookIn.Location = New System.Drawing.Point(12, 56)
        Me.lblLookIn.Name = "lblLookIn"
        Me.lblLookIn.Size = New System.Drawing.Size(49, 15)
        Me.lblLookIn.TabIndex = 15
        Me.lblLookIn.Text = "&Look in:"
        '
        'lblFind
        '
        Me.lblFind.AutoSize = True
        Me.lblFind.Location = New System.Drawing.Point(12, 9)
        Me.lblFind.Name = "lblFind"
        Me.lblFind.Size = New System.Drawing.Size(62, 15)
        Me.lblFind.TabIndex = 13
        Me.lblFind.Text = "Fi&nd what:"
        '
        'cmbTierType
        '
        Me.cmbTierType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTierType.FormattingEnabled = True
        Me.cmbTierType.Location = New System.Drawing.Point(12, 150)
        Me.cmbTierType.Name = "cmbTierType"
        Me.cmbTierType.Size = New System.Drawing.Size(398, 23)
        Me.cmbTierType.TabIndex = 23
        '
        'lblIncludeInTier
        '
        Me.lblIncludeInTier.AutoSize = True
        Me.lblIncludeInTier.Location = New System.Drawing.Point(12, 132)
        Me.lblIncludeInTier.Name = "lblIncludeInTier"
        Me.lblIncludeInTier.Size = New System.Drawing.Size(115, 15)
        Me.lblIncludeInTier.TabIndex = 24
        Me.lblIncludeInTier.Text = "&Included in tier type:"
        '
        'cmbTier
        '
        Me.cmbTier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTier.FormattingEnabled = True
        Me.cmbTier.Location = New System.Drawing.Point(12, 179)
        Me.cmbTier.Name = "cmbTier"
        Me.cmbTier.Size = New System.Drawing.Size(398, 23)
        Me.cmbTier.TabIndex = 25
        '
        'cmbState
        '
        Me.cmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbState.FormattingEnabled = True
        Me.cmbState.Location = New System.Drawing.Point(12, 226)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Size = New System.Drawing.Size(398, 23)
        Me.cmbState.TabIndex = 26
        '
        'lblLocatedIn
        '
        Me.lblLocatedIn.AutoSize = True
        Me.lblLocatedIn.Location = New System.Drawing.Point(12, 208)
        Me.lblLocatedIn.Name = "lblLocatedIn"
        Me.lblLocatedIn.Size = New System.Drawing.Size(65, 15)
        Me.lblLocatedIn.TabIndex = 27
        Me.lblLocatedIn.Text = "Located &in:"
        '
        'cmbCity
        '
        Me.cmbCity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCity.FormattingEnabled = True
        Me.cmbCity.Location = New System.Drawing.Point(12, 255)
        Me.cmbCity.Name = "cmbCity"
        Me.cmbCity.Size = New System.Drawing.Size(398, 23)
        Me.cmbCity.TabIndex = 28
        '
        'SiteAdvancedSearchForm
        '
        Me.AcceptButton = Me.cmdFind
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdDone
        Me.ClientSize = New System.Drawing.Size(422, 330)
        Me.Controls.Add(Me.cmbCity)
        Me.Controls.Add(Me.cmbState)
        Me.Controls.Add(Me.cmbTier)
        Me.Controls.Add(Me.cmbTierType)
        Me.Controls.Add(Me.txtSearchText)
        Me.Controls.Add(Me.cmbSiteGroup)
        Me.Controls.Add(Me.cmbProject)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.lblFind)
        Me.Controls.Add(Me.lblLocatedIn)
        Me.Controls.Add(Me.lblIncludeInTier)
        Me.Controls.Add(Me.lblLookIn)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SiteAdvancedSearchForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Advanced Find"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    Friend WithEvents txtSearchText As System.Windows.Forms.TextBox
    Friend WithEvents cmbSiteGroup As System.Windows.Forms.ComboBox
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents cmbProject As System.Windows.Forms.ComboBox
    Friend WithEvents lblLookIn As System.Windows.Forms.Label
    Friend WithEvents lblFind As System.Windows.Forms.Label
    Friend WithEvents cmbTierType As System.Windows.Forms.ComboBox
    Friend WithEvents lblIncludeInTier As System.Windows.Forms.Label
    Friend WithEvents cmbTier As System.Windows.Forms.ComboBox
    Friend WithEvents cmbState As System.Windows.Forms.ComboBox
    Friend WithEvents lblLocatedIn As System.Windows.Forms.Label
    Friend WithEvents cmbCity As System.Windows.Forms.ComboBox
End Class
