<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SiteEnterName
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SiteEnterName))
        Me.lblSiteName = New System.Windows.Forms.Label()
        Me.txtSiteName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblNameInformation = New System.Windows.Forms.Label()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lblSiteDescription = New System.Windows.Forms.Label()
        Me.lblDescriptionInformation = New System.Windows.Forms.Label()
        Me.txtSiteDescription = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SuspendLayout()
        '
        'lblSiteName
        '
        Me.lblSiteName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSiteName.Location = New System.Drawing.Point(0, 0)
        Me.lblSiteName.Name = "lblSiteName"
        Me.lblSiteName.Size = New System.Drawing.Size(342, 15)
        Me.lblSiteName.TabIndex = 0
        Me.lblSiteName.Text = "Site name"
        Me.lblSiteName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSiteName
        '
        Me.txtSiteName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtSiteName.Border.Class = "TextBoxBorder"
        Me.txtSiteName.Location = New System.Drawing.Point(3, 18)
        Me.txtSiteName.MaxLength = 254
        Me.txtSiteName.Name = "txtSiteName"
        Me.txtSiteName.Size = New System.Drawing.Size(336, 23)
        Me.txtSiteName.TabIndex = 1
        '
        'lblNameInformation
        '
        Me.lblNameInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNameInformation.Location = New System.Drawing.Point(3, 60)
        Me.lblNameInformation.Name = "lblNameInformation"
        Me.lblNameInformation.Size = New System.Drawing.Size(336, 50)
        Me.lblNameInformation.TabIndex = 2
        Me.lblNameInformation.Text = "The site name will be used throughout the application"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 230)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(336, 50)
        Me.lblErrorMessage.TabIndex = 6
        Me.lblErrorMessage.Text = "lblErrorMessage"
        Me.lblErrorMessage.Visible = False
        '
        'lblSiteDescription
        '
        Me.lblSiteDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSiteDescription.Location = New System.Drawing.Point(0, 120)
        Me.lblSiteDescription.Name = "lblSiteDescription"
        Me.lblSiteDescription.Size = New System.Drawing.Size(339, 15)
        Me.lblSiteDescription.TabIndex = 3
        Me.lblSiteDescription.Text = "Site description"
        Me.lblSiteDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescriptionInformation
        '
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 180)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(336, 50)
        Me.lblDescriptionInformation.TabIndex = 5
        Me.lblDescriptionInformation.Text = resources.GetString("lblDescriptionInformation.Text")
        '
        'txtSiteDescription
        '
        Me.txtSiteDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtSiteDescription.Border.Class = "TextBoxBorder"
        Me.txtSiteDescription.Location = New System.Drawing.Point(3, 138)
        Me.txtSiteDescription.MaxLength = 254
        Me.txtSiteDescription.Name = "txtSiteDescription"
        Me.txtSiteDescription.Size = New System.Drawing.Size(336, 23)
        Me.txtSiteDescription.TabIndex = 4
        '
        'SiteEnterName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.txtSiteDescription)
        Me.Controls.Add(Me.lblSiteDescription)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblNameInformation)
        Me.Controls.Add(Me.txtSiteName)
        Me.Controls.Add(Me.lblSiteName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SiteEnterName"
        Me.Size = New System.Drawing.Size(342, 301)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblSiteName As System.Windows.Forms.Label
    Friend WithEvents txtSiteName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblNameInformation As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblSiteDescription As System.Windows.Forms.Label
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label
    Friend WithEvents txtSiteDescription As DevComponents.DotNetBar.Controls.TextBoxX
End Class
