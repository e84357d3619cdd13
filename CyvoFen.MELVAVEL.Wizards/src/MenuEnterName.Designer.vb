<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuEnterName
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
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

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtMenuDescription = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblDescriptionInformation = New System.Windows.Forms.Label()
        Me.lblMenuDescription = New System.Windows.Forms.Label()
        Me.txtMenuName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lblNameInformation = New System.Windows.Forms.Label()
        Me.lblMenuName = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtMenuDescription
        '
        Me.txtMenuDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtMenuDescription.Border.Class = "TextBoxBorder"
        Me.txtMenuDescription.Location = New System.Drawing.Point(3, 138)
        Me.txtMenuDescription.MaxLength = 254
        Me.txtMenuDescription.Name = "txtMenuDescription"
        Me.txtMenuDescription.Size = New System.Drawing.Size(387, 23)
        Me.txtMenuDescription.TabIndex = 4
        '
        'lblDescriptionInformation
        '
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 180)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(387, 50)
        Me.lblDescriptionInformation.TabIndex = 5
        Me.lblDescriptionInformation.Text = "Describe your menu. It is a good practice to use a detailed description that will" & _
            " help others understand which menu they are managing in the application."
        '
        'lblMenuDescription
        '
        Me.lblMenuDescription.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMenuDescription.Location = New System.Drawing.Point(0, 120)
        Me.lblMenuDescription.Name = "lblMenuDescription"
        Me.lblMenuDescription.Size = New System.Drawing.Size(390, 15)
        Me.lblMenuDescription.TabIndex = 3
        Me.lblMenuDescription.Text = "Menu description"
        Me.lblMenuDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMenuName
        '
        Me.txtMenuName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtMenuName.Border.Class = "TextBoxBorder"
        Me.txtMenuName.Location = New System.Drawing.Point(3, 18)
        Me.txtMenuName.MaxLength = 254
        Me.txtMenuName.Name = "txtMenuName"
        Me.txtMenuName.Size = New System.Drawing.Size(387, 23)
        Me.txtMenuName.TabIndex = 1
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 235)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(387, 50)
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
        Me.lblNameInformation.Size = New System.Drawing.Size(387, 50)
        Me.lblNameInformation.TabIndex = 2
        Me.lblNameInformation.Text = "The menu name will be used throughout the application."
        '
        'lblMenuName
        '
        Me.lblMenuName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMenuName.Location = New System.Drawing.Point(0, 0)
        Me.lblMenuName.Name = "lblMenuName"
        Me.lblMenuName.Size = New System.Drawing.Size(390, 15)
        Me.lblMenuName.TabIndex = 0
        Me.lblMenuName.Text = "Menu Name"
        '
        'MenuEnterName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtMenuDescription)
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.lblMenuDescription)
        Me.Controls.Add(Me.txtMenuName)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblNameInformation)
        Me.Controls.Add(Me.lblMenuName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuEnterName"
        Me.Size = New System.Drawing.Size(390, 300)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtMenuDescription As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label
    Friend WithEvents lblMenuDescription As System.Windows.Forms.Label
    Friend WithEvents txtMenuName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblNameInformation As System.Windows.Forms.Label
    Friend WithEvents lblMenuName As System.Windows.Forms.Label

End Class
