<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class DiscountTierEnterName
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
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lblNameInformation = New System.Windows.Forms.Label()
        Me.txtDiscountTierName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblDiscountTierName = New System.Windows.Forms.Label()
        Me.lblDiscountTierDescription = New System.Windows.Forms.Label()
        Me.txtDiscountTierDescription = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblDescriptionInformation = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 230)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(355, 50)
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
        Me.lblNameInformation.Size = New System.Drawing.Size(355, 50)
        Me.lblNameInformation.TabIndex = 2
        Me.lblNameInformation.Text = "The discount tier name will be used throughout the application."
        '
        'txtDiscountTierName
        '
        Me.txtDiscountTierName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtDiscountTierName.Border.Class = "TextBoxBorder"
        Me.txtDiscountTierName.Location = New System.Drawing.Point(3, 18)
        Me.txtDiscountTierName.MaxLength = 254
        Me.txtDiscountTierName.Name = "txtDiscountTierName"
        Me.txtDiscountTierName.Size = New System.Drawing.Size(355, 23)
        Me.txtDiscountTierName.TabIndex = 1
        '
        'lblDiscountTierName
        '
        Me.lblDiscountTierName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDiscountTierName.Location = New System.Drawing.Point(0, 0)
        Me.lblDiscountTierName.Name = "lblDiscountTierName"
        Me.lblDiscountTierName.Size = New System.Drawing.Size(361, 15)
        Me.lblDiscountTierName.TabIndex = 0
        Me.lblDiscountTierName.Text = "Discount tier name"
        Me.lblDiscountTierName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDiscountTierDescription
        '
        Me.lblDiscountTierDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDiscountTierDescription.Location = New System.Drawing.Point(0, 120)
        Me.lblDiscountTierDescription.Name = "lblDiscountTierDescription"
        Me.lblDiscountTierDescription.Size = New System.Drawing.Size(358, 15)
        Me.lblDiscountTierDescription.TabIndex = 3
        Me.lblDiscountTierDescription.Text = "Discount tier description"
        Me.lblDiscountTierDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDiscountTierDescription
        '
        Me.txtDiscountTierDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtDiscountTierDescription.Border.Class = "TextBoxBorder"
        Me.txtDiscountTierDescription.Location = New System.Drawing.Point(3, 138)
        Me.txtDiscountTierDescription.MaxLength = 254
        Me.txtDiscountTierDescription.Name = "txtDiscountTierDescription"
        Me.txtDiscountTierDescription.Size = New System.Drawing.Size(355, 23)
        Me.txtDiscountTierDescription.TabIndex = 4
        '
        'lblDescriptionInformation
        '
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 180)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(355, 50)
        Me.lblDescriptionInformation.TabIndex = 5
        Me.lblDescriptionInformation.Text = "Describe your discount tier. It is a good practice to use a detailed description " &
    "that will help others understand which discount tier they are managing in the ap" &
    "plication."
        '
        'DiscountTierEnterName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtDiscountTierDescription)
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.lblDiscountTierDescription)
        Me.Controls.Add(Me.txtDiscountTierName)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblNameInformation)
        Me.Controls.Add(Me.lblDiscountTierName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DiscountTierEnterName"
        Me.Size = New System.Drawing.Size(361, 348)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblNameInformation As System.Windows.Forms.Label
    Friend WithEvents txtDiscountTierName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblDiscountTierName As System.Windows.Forms.Label
    Friend WithEvents lblDiscountTierDescription As System.Windows.Forms.Label
    Friend WithEvents txtDiscountTierDescription As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label

End Class
