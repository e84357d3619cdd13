<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemEnterName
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

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkHelpLink = New System.Windows.Forms.LinkLabel()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lblNameInformation = New System.Windows.Forms.Label()
        Me.txtItemName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblItemName = New System.Windows.Forms.Label()
        Me.lblItemDescription = New System.Windows.Forms.Label()
        Me.lblDescriptionInformation = New System.Windows.Forms.Label()
        Me.txtItemDescription = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cmdProceedToSaveAndExit = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'lnkHelpLink
        '
        Me.lnkHelpLink.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpLink.Location = New System.Drawing.Point(0, 323)
        Me.lnkHelpLink.Name = "lnkHelpLink"
        Me.lnkHelpLink.Size = New System.Drawing.Size(544, 15)
        Me.lnkHelpLink.TabIndex = 7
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
        Me.lblErrorMessage.Location = New System.Drawing.Point(0, 273)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(535, 50)
        Me.lblErrorMessage.TabIndex = 6
        Me.lblErrorMessage.Text = "lblErrorMessage"
        Me.lblErrorMessage.Visible = False
        '
        'lblNameInformation
        '
        Me.lblNameInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNameInformation.Location = New System.Drawing.Point(3, 51)
        Me.lblNameInformation.Name = "lblNameInformation"
        Me.lblNameInformation.Size = New System.Drawing.Size(538, 50)
        Me.lblNameInformation.TabIndex = 2
        Me.lblNameInformation.Text = "The item name is used for Backoffice reporting, and can be used for guest receipt" & _
            "s and prep tickets."
        '
        'txtItemName
        '
        Me.txtItemName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtItemName.Border.Class = "TextBoxBorder"
        Me.txtItemName.Location = New System.Drawing.Point(3, 18)
        Me.txtItemName.MaxLength = 25
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.Size = New System.Drawing.Size(538, 23)
        Me.txtItemName.TabIndex = 1
        '
        'lblItemName
        '
        Me.lblItemName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblItemName.Location = New System.Drawing.Point(0, 0)
        Me.lblItemName.Name = "lblItemName"
        Me.lblItemName.Size = New System.Drawing.Size(544, 15)
        Me.lblItemName.TabIndex = 0
        Me.lblItemName.Text = "Item name"
        Me.lblItemName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblItemDescription
        '
        Me.lblItemDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblItemDescription.Location = New System.Drawing.Point(0, 105)
        Me.lblItemDescription.Name = "lblItemDescription"
        Me.lblItemDescription.Size = New System.Drawing.Size(541, 15)
        Me.lblItemDescription.TabIndex = 3
        Me.lblItemDescription.Text = "Item description"
        Me.lblItemDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescriptionInformation
        '
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 156)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(538, 50)
        Me.lblDescriptionInformation.TabIndex = 5
        Me.lblDescriptionInformation.Text = "Describe your item. It is a good practice to use a detailed description that will" & _
            " help others understand which item they are managing in the application."
        '
        'txtItemDescription
        '
        Me.txtItemDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtItemDescription.Border.Class = "TextBoxBorder"
        Me.txtItemDescription.Location = New System.Drawing.Point(3, 123)
        Me.txtItemDescription.MaxLength = 254
        Me.txtItemDescription.Name = "txtItemDescription"
        Me.txtItemDescription.Size = New System.Drawing.Size(538, 23)
        Me.txtItemDescription.TabIndex = 4
        '
        'cmdProceedToSaveAndExit
        '
        Me.cmdProceedToSaveAndExit.BackColor = System.Drawing.Color.White
        Me.cmdProceedToSaveAndExit.ClickImage = Nothing
        Me.cmdProceedToSaveAndExit.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdProceedToSaveAndExit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdProceedToSaveAndExit.Image = Nothing
        Me.cmdProceedToSaveAndExit.Location = New System.Drawing.Point(0, 201)
        Me.cmdProceedToSaveAndExit.Name = "cmdProceedToSaveAndExit"
        Me.cmdProceedToSaveAndExit.Size = New System.Drawing.Size(544, 64)
        Me.cmdProceedToSaveAndExit.StretchToFit = True
        Me.cmdProceedToSaveAndExit.TabIndex = 8
        Me.cmdProceedToSaveAndExit.Text = "Proceed to ""Save"" Page. "
        '
        'ItemEnterName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdProceedToSaveAndExit)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.txtItemDescription)
        Me.Controls.Add(Me.lblItemDescription)
        Me.Controls.Add(Me.lnkHelpLink)
        Me.Controls.Add(Me.lblNameInformation)
        Me.Controls.Add(Me.txtItemName)
        Me.Controls.Add(Me.lblItemName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemEnterName"
        Me.Size = New System.Drawing.Size(544, 338)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkHelpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblNameInformation As System.Windows.Forms.Label
    Friend WithEvents txtItemName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblItemName As System.Windows.Forms.Label
    Friend WithEvents lblItemDescription As System.Windows.Forms.Label
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label
    Friend WithEvents txtItemDescription As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmdProceedToSaveAndExit As TorreTo.Shell.CommandButton

End Class
