<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ModifierGroupEnterName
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
        Me.txtDescription = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblDescriptionInformation = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lblNameInformation = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        'txtDescription
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Border.Class = "TextBoxBorder"
        Me.txtDescription.Location = New System.Drawing.Point(3, 138)
        Me.txtDescription.MaxLength = 254
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(327, 23)
        Me.txtDescription.TabIndex = 4
        'lblDescriptionInformation
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 180)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(327, 50)
        Me.lblDescriptionInformation.TabIndex = 5
        Me.lblDescriptionInformation.Text = "Describe your modifier group. It is a good practice to use a detailed description" & _
            " that will help others understand which modifier group they are managing in the a" & _
            "pplication."
        'lblDescription
        Me.lblDescription.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(0, 120)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(330, 15)
        Me.lblDescription.TabIndex = 3
        Me.lblDescription.Text = "Modifier group description"
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtName
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Border.Class = "TextBoxBorder"
        Me.txtName.Location = New System.Drawing.Point(3, 18)
        Me.txtName.MaxLength = 254
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(327, 23)
        Me.txtName.TabIndex = 1
        'lblErrorMessage
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 230)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(327, 50)
        Me.lblErrorMessage.TabIndex = 6
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        'lblNameInformation
        Me.lblNameInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNameInformation.Location = New System.Drawing.Point(3, 60)
        Me.lblNameInformation.Name = "lblNameInformation"
        Me.lblNameInformation.Size = New System.Drawing.Size(327, 50)
        Me.lblNameInformation.TabIndex = 2
        Me.lblNameInformation.Text = "The modifier group name will used throughout the application."
        'lblName
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblName.Location = New System.Drawing.Point(0, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(333, 15)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Modifier group name"
        'ModifierGroupEnterName
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblNameInformation)
        Me.Controls.Add(Me.lblName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ModifierGroupEnterName"
        Me.Size = New System.Drawing.Size(333, 299)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtDescription As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblNameInformation As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label

End Class
