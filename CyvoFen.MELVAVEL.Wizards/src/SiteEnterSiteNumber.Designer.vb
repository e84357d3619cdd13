<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SiteEnterSiteNumber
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
        Me.lnkHelpLink = New System.Windows.Forms.LinkLabel()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lblInformation = New System.Windows.Forms.Label()
        Me.txtSiteNumber = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblHeaderText = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lnkHelpLink
        '
        Me.lnkHelpLink.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpLink.Location = New System.Drawing.Point(0, 232)
        Me.lnkHelpLink.Name = "lnkHelpLink"
        Me.lnkHelpLink.Size = New System.Drawing.Size(467, 15)
        Me.lnkHelpLink.TabIndex = 4
        Me.lnkHelpLink.TabStop = True
        Me.lnkHelpLink.Text = "Help Link"
        Me.lnkHelpLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkHelpLink.Visible = False
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 140)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(461, 80)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Visible = False
        '
        'lblInformation
        '
        Me.lblInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInformation.Location = New System.Drawing.Point(3, 60)
        Me.lblInformation.Name = "lblInformation"
        Me.lblInformation.Size = New System.Drawing.Size(461, 80)
        Me.lblInformation.TabIndex = 2
        Me.lblInformation.Text = "The site number will be used throughout the application"
        '
        'txtSiteNumber
        '
        Me.txtSiteNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtSiteNumber.Border.Class = "TextBoxBorder"
        Me.txtSiteNumber.Location = New System.Drawing.Point(3, 18)
        Me.txtSiteNumber.MaxLength = 254
        Me.txtSiteNumber.Name = "txtSiteNumber"
        Me.txtSiteNumber.Size = New System.Drawing.Size(461, 23)
        Me.txtSiteNumber.TabIndex = 1
        '
        'lblHeaderText
        '
        Me.lblHeaderText.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeaderText.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderText.Name = "lblHeaderText"
        Me.lblHeaderText.Size = New System.Drawing.Size(467, 15)
        Me.lblHeaderText.TabIndex = 0
        Me.lblHeaderText.Text = "Site number"
        Me.lblHeaderText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SiteEnterSiteNumber
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelpLink)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblInformation)
        Me.Controls.Add(Me.txtSiteNumber)
        Me.Controls.Add(Me.lblHeaderText)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SiteEnterSiteNumber"
        Me.Size = New System.Drawing.Size(467, 247)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkHelpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblInformation As System.Windows.Forms.Label
    Friend WithEvents txtSiteNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label

End Class
