<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class DeploymentSelectSite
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
        Me.flpSites = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmbSiteGroups = New System.Windows.Forms.ComboBox()
        Me.lblHeaderInfo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'flpSites
        '
        Me.flpSites.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpSites.AutoScroll = True
        Me.flpSites.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpSites.Location = New System.Drawing.Point(0, 47)
        Me.flpSites.Name = "flpSites"
        Me.flpSites.Size = New System.Drawing.Size(467, 235)
        Me.flpSites.TabIndex = 2
        Me.flpSites.WrapContents = False
        '
        'cmbSiteGroups
        '
        Me.cmbSiteGroups.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSiteGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteGroups.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.cmbSiteGroups.FormattingEnabled = True
        Me.cmbSiteGroups.Location = New System.Drawing.Point(3, 18)
        Me.cmbSiteGroups.Name = "cmbSiteGroups"
        Me.cmbSiteGroups.Size = New System.Drawing.Size(461, 23)
        Me.cmbSiteGroups.TabIndex = 1
        '
        'lblHeaderInfo
        '
        Me.lblHeaderInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeaderInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderInfo.Name = "lblHeaderInfo"
        Me.lblHeaderInfo.Size = New System.Drawing.Size(467, 15)
        Me.lblHeaderInfo.TabIndex = 0
        Me.lblHeaderInfo.Text = "Select the site group you want to view sites for"
        Me.lblHeaderInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DeploymentSelectSite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.flpSites)
        Me.Controls.Add(Me.cmbSiteGroups)
        Me.Controls.Add(Me.lblHeaderInfo)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DeploymentSelectSite"
        Me.Size = New System.Drawing.Size(467, 285)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents flpSites As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cmbSiteGroups As System.Windows.Forms.ComboBox
    Friend WithEvents lblHeaderInfo As System.Windows.Forms.Label

End Class
