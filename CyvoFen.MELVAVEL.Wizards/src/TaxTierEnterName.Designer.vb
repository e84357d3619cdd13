<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaxTierEnterName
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
        Me.txtTaxTierName = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblTaxTierName = New System.Windows.Forms.Label
        Me.lblTaxTierDescription = New System.Windows.Forms.Label
        Me.txtTaxTierDescription = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblDescriptionInformation = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 230)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(304, 50)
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
        Me.lblNameInformation.Size = New System.Drawing.Size(304, 50)
        Me.lblNameInformation.TabIndex = 2
        Me.lblNameInformation.Text = "The tax tier name will be used throughout the application."
        '
        'txtTaxTierName
        '
        Me.txtTaxTierName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtTaxTierName.Border.Class = "TextBoxBorder"
        Me.txtTaxTierName.Location = New System.Drawing.Point(3, 18)
        Me.txtTaxTierName.MaxLength = 254
        Me.txtTaxTierName.Name = "txtTaxTierName"
        Me.txtTaxTierName.Size = New System.Drawing.Size(304, 23)
        Me.txtTaxTierName.TabIndex = 1
        '
        'lblTaxTierName
        '
        Me.lblTaxTierName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTaxTierName.Location = New System.Drawing.Point(0, 0)
        Me.lblTaxTierName.Name = "lblTaxTierName"
        Me.lblTaxTierName.Size = New System.Drawing.Size(310, 15)
        Me.lblTaxTierName.TabIndex = 0
        Me.lblTaxTierName.Text = "Tax tier name"
        Me.lblTaxTierName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTaxTierDescription
        '
        Me.lblTaxTierDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTaxTierDescription.Location = New System.Drawing.Point(0, 120)
        Me.lblTaxTierDescription.Name = "lblTaxTierDescription"
        Me.lblTaxTierDescription.Size = New System.Drawing.Size(310, 15)
        Me.lblTaxTierDescription.TabIndex = 3
        Me.lblTaxTierDescription.Text = "Tax tier description"
        Me.lblTaxTierDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTaxTierDescription
        '
        Me.txtTaxTierDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtTaxTierDescription.Border.Class = "TextBoxBorder"
        Me.txtTaxTierDescription.Location = New System.Drawing.Point(3, 138)
        Me.txtTaxTierDescription.MaxLength = 254
        Me.txtTaxTierDescription.Name = "txtTaxTierDescription"
        Me.txtTaxTierDescription.Size = New System.Drawing.Size(304, 23)
        Me.txtTaxTierDescription.TabIndex = 4
        '
        'lblDescriptionInformation
        '
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 180)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(304, 50)
        Me.lblDescriptionInformation.TabIndex = 5
        Me.lblDescriptionInformation.Text = "Describe your tax tier.  It is a good practice to use a detailed description that" & _
            " will help others understand which tax tier they are managing in the application."
        '
        'TaxTierEnterName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtTaxTierDescription)
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.lblTaxTierDescription)
        Me.Controls.Add(Me.txtTaxTierName)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblNameInformation)
        Me.Controls.Add(Me.lblTaxTierName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "TaxTierEnterName"
        Me.Size = New System.Drawing.Size(310, 294)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblNameInformation As System.Windows.Forms.Label
    Friend WithEvents txtTaxTierName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblTaxTierName As System.Windows.Forms.Label
    Friend WithEvents lblTaxTierDescription As System.Windows.Forms.Label
    Friend WithEvents txtTaxTierDescription As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label

End Class
