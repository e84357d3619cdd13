<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ItemSelectMajorMinor
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'Form overrides dispose to clean up the component list.
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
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
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkHelpLink = New System.Windows.Forms.LinkLabel()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lblMajorCategory = New System.Windows.Forms.Label()
        Me.lblMinorCategory = New System.Windows.Forms.Label()
        Me.lblItemNumber = New System.Windows.Forms.Label()
        Me.txtItemNumber = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cmbMajorCategories = New System.Windows.Forms.ComboBox()
        Me.cmbMinorCategories = New System.Windows.Forms.ComboBox()
        Me.txtAlternateNumber = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblAlternateNumber = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lnkHelpLink
        '
        Me.lnkHelpLink.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpLink.Location = New System.Drawing.Point(0, 339)
        Me.lnkHelpLink.Name = "lnkHelpLink"
        Me.lnkHelpLink.Size = New System.Drawing.Size(341, 15)
        Me.lnkHelpLink.TabIndex = 7
        Me.lnkHelpLink.TabStop = True
        Me.lnkHelpLink.Text = "Help setting up an item?"
        Me.lnkHelpLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 289)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(335, 50)
        Me.lblErrorMessage.TabIndex = 6
        Me.lblErrorMessage.Visible = False
        '
        'lblMajorCategory
        '
        Me.lblMajorCategory.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMajorCategory.Location = New System.Drawing.Point(0, 0)
        Me.lblMajorCategory.Name = "lblMajorCategory"
        Me.lblMajorCategory.Size = New System.Drawing.Size(341, 15)
        Me.lblMajorCategory.TabIndex = 0
        Me.lblMajorCategory.Text = "Select a major category"
        Me.lblMajorCategory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMinorCategory
        '
        Me.lblMinorCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMinorCategory.Location = New System.Drawing.Point(0, 70)
        Me.lblMinorCategory.Name = "lblMinorCategory"
        Me.lblMinorCategory.Size = New System.Drawing.Size(341, 15)
        Me.lblMinorCategory.TabIndex = 2
        Me.lblMinorCategory.Text = "Select a minor category"
        Me.lblMinorCategory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblItemNumber
        '
        Me.lblItemNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblItemNumber.Location = New System.Drawing.Point(0, 140)
        Me.lblItemNumber.Name = "lblItemNumber"
        Me.lblItemNumber.Size = New System.Drawing.Size(338, 15)
        Me.lblItemNumber.TabIndex = 4
        Me.lblItemNumber.Text = "Item number"
        Me.lblItemNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtItemNumber
        '
        Me.txtItemNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtItemNumber.Border.Class = "TextBoxBorder"
        Me.txtItemNumber.Location = New System.Drawing.Point(3, 158)
        Me.txtItemNumber.MaxLength = 5
        Me.txtItemNumber.Name = "txtItemNumber"
        Me.txtItemNumber.Size = New System.Drawing.Size(335, 23)
        Me.txtItemNumber.TabIndex = 5
        '
        'cmbMajorCategories
        '
        Me.cmbMajorCategories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMajorCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMajorCategories.FormattingEnabled = True
        Me.cmbMajorCategories.Location = New System.Drawing.Point(3, 18)
        Me.cmbMajorCategories.Name = "cmbMajorCategories"
        Me.cmbMajorCategories.Size = New System.Drawing.Size(335, 23)
        Me.cmbMajorCategories.TabIndex = 1
        '
        'cmbMinorCategories
        '
        Me.cmbMinorCategories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMinorCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMinorCategories.FormattingEnabled = True
        Me.cmbMinorCategories.Location = New System.Drawing.Point(3, 88)
        Me.cmbMinorCategories.Name = "cmbMinorCategories"
        Me.cmbMinorCategories.Size = New System.Drawing.Size(335, 23)
        Me.cmbMinorCategories.TabIndex = 3
        '
        'txtAlternateNumber
        '
        Me.txtAlternateNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtAlternateNumber.Border.Class = "TextBoxBorder"
        Me.txtAlternateNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtAlternateNumber.Location = New System.Drawing.Point(3, 231)
        Me.txtAlternateNumber.MaxLength = 5
        Me.txtAlternateNumber.Name = "txtAlternateNumber"
        Me.txtAlternateNumber.Size = New System.Drawing.Size(335, 23)
        Me.txtAlternateNumber.TabIndex = 9
        '
        'lblAlternateNumber
        '
        Me.lblAlternateNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAlternateNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlternateNumber.Location = New System.Drawing.Point(0, 213)
        Me.lblAlternateNumber.Name = "lblAlternateNumber"
        Me.lblAlternateNumber.Size = New System.Drawing.Size(338, 15)
        Me.lblAlternateNumber.TabIndex = 8
        Me.lblAlternateNumber.Text = "Enter an alternate item number"
        Me.lblAlternateNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ItemSelectMajorMinor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtAlternateNumber)
        Me.Controls.Add(Me.lblAlternateNumber)
        Me.Controls.Add(Me.cmbMinorCategories)
        Me.Controls.Add(Me.cmbMajorCategories)
        Me.Controls.Add(Me.txtItemNumber)
        Me.Controls.Add(Me.lblItemNumber)
        Me.Controls.Add(Me.lblMinorCategory)
        Me.Controls.Add(Me.lnkHelpLink)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblMajorCategory)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemSelectMajorMinor"
        Me.Size = New System.Drawing.Size(341, 354)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkHelpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblMajorCategory As System.Windows.Forms.Label
    Friend WithEvents lblMinorCategory As System.Windows.Forms.Label
    Friend WithEvents lblItemNumber As System.Windows.Forms.Label
    Friend WithEvents txtItemNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmbMajorCategories As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMinorCategories As System.Windows.Forms.ComboBox
    Friend WithEvents txtAlternateNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblAlternateNumber As System.Windows.Forms.Label

End Class
