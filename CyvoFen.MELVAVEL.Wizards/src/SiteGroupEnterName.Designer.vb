<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class SiteGroupEnterName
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
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.lblNameInformation = New System.Windows.Forms.Label
        Me.lblSiteGroupName = New System.Windows.Forms.Label
        Me.txtSiteGroupName = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblSiteGroupDescription = New System.Windows.Forms.Label
        Me.txtSiteGroupDescription = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblDescriptionInformation = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(0, 265)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(349, 50)
        Me.lblErrorMessage.TabIndex = 6
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lblNameInformation
        '
        Me.lblNameInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNameInformation.Location = New System.Drawing.Point(3, 60)
        Me.lblNameInformation.Name = "lblNameInformation"
        Me.lblNameInformation.Size = New System.Drawing.Size(346, 50)
        Me.lblNameInformation.TabIndex = 2
        Me.lblNameInformation.Text = "The site group name will be used throughout the application."
        '
        'lblSiteGroupName
        '
        Me.lblSiteGroupName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSiteGroupName.Location = New System.Drawing.Point(0, 0)
        Me.lblSiteGroupName.Name = "lblSiteGroupName"
        Me.lblSiteGroupName.Size = New System.Drawing.Size(352, 15)
        Me.lblSiteGroupName.TabIndex = 0
        Me.lblSiteGroupName.Text = "Site group name"
        Me.lblSiteGroupName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSiteGroupName
        '
        Me.txtSiteGroupName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtSiteGroupName.Border.Class = "TextBoxBorder"
        Me.txtSiteGroupName.Location = New System.Drawing.Point(3, 18)
        Me.txtSiteGroupName.MaxLength = 254
        Me.txtSiteGroupName.Name = "txtSiteGroupName"
        Me.txtSiteGroupName.Size = New System.Drawing.Size(346, 23)
        Me.txtSiteGroupName.TabIndex = 1
        '
        'lblSiteGroupDescription
        '
        Me.lblSiteGroupDescription.Location = New System.Drawing.Point(0, 120)
        Me.lblSiteGroupDescription.Name = "lblSiteGroupDescription"
        Me.lblSiteGroupDescription.Size = New System.Drawing.Size(408, 15)
        Me.lblSiteGroupDescription.TabIndex = 3
        Me.lblSiteGroupDescription.Text = "Site group description"
        Me.lblSiteGroupDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSiteGroupDescription
        '
        Me.txtSiteGroupDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtSiteGroupDescription.Border.Class = "TextBoxBorder"
        Me.txtSiteGroupDescription.Location = New System.Drawing.Point(3, 138)
        Me.txtSiteGroupDescription.MaxLength = 254
        Me.txtSiteGroupDescription.Name = "txtSiteGroupDescription"
        Me.txtSiteGroupDescription.Size = New System.Drawing.Size(346, 23)
        Me.txtSiteGroupDescription.TabIndex = 4
        '
        'lblDescriptionInformation
        '
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 180)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(346, 50)
        Me.lblDescriptionInformation.TabIndex = 5
        Me.lblDescriptionInformation.Text = "It is a good practise to use a detailed description that will help others understa" & _
            "nd which site group they are managing in the application."
        '
        'SiteGroupEnterName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtSiteGroupDescription)
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.lblSiteGroupDescription)
        Me.Controls.Add(Me.txtSiteGroupName)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblNameInformation)
        Me.Controls.Add(Me.lblSiteGroupName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SiteGroupEnterName"
        Me.Size = New System.Drawing.Size(352, 315)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblNameInformation As System.Windows.Forms.Label
    Friend WithEvents lblSiteGroupName As System.Windows.Forms.Label
    Friend WithEvents txtSiteGroupName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblSiteGroupDescription As System.Windows.Forms.Label
    Friend WithEvents txtSiteGroupDescription As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label

End Class
