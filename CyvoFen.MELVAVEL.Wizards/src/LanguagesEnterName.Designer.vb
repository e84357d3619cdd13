<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LanguagesEnterName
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
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lblNameInformation = New System.Windows.Forms.Label()
        Me.txtLanguageName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblLanguageName = New System.Windows.Forms.Label()
        Me.lblLanguageDescription = New System.Windows.Forms.Label()
        Me.txtLanguageDescription = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblDescriptionInformation = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(0, 230)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(318, 50)
        Me.lblErrorMessage.TabIndex = 6
        Me.lblErrorMessage.Text = "lblErrorMessage"
        Me.lblErrorMessage.Visible = False
        '
        'lblNameInformation
        '
        Me.lblNameInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNameInformation.Location = New System.Drawing.Point(3, 60)
        Me.lblNameInformation.Name = "lblNameInformation"
        Me.lblNameInformation.Size = New System.Drawing.Size(318, 50)
        Me.lblNameInformation.TabIndex = 2
        Me.lblNameInformation.Text = "The language tier name will be used throughout the application."
        '
        'txtLanguageName
        '
        Me.txtLanguageName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtLanguageName.Border.Class = "TextBoxBorder"
        Me.txtLanguageName.Location = New System.Drawing.Point(3, 18)
        Me.txtLanguageName.MaxLength = 254
        Me.txtLanguageName.Name = "txtLanguageName"
        Me.txtLanguageName.Size = New System.Drawing.Size(318, 23)
        Me.txtLanguageName.TabIndex = 1
        '
        'lblLanguageName
        '
        Me.lblLanguageName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLanguageName.Location = New System.Drawing.Point(0, 0)
        Me.lblLanguageName.Name = "lblLanguageName"
        Me.lblLanguageName.Size = New System.Drawing.Size(321, 15)
        Me.lblLanguageName.TabIndex = 0
        Me.lblLanguageName.Text = "Language tier name"
        Me.lblLanguageName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLanguageDescription
        '
        Me.lblLanguageDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLanguageDescription.Location = New System.Drawing.Point(0, 120)
        Me.lblLanguageDescription.Name = "lblLanguageDescription"
        Me.lblLanguageDescription.Size = New System.Drawing.Size(321, 15)
        Me.lblLanguageDescription.TabIndex = 3
        Me.lblLanguageDescription.Text = "Language tier description"
        Me.lblLanguageDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLanguageDescription
        '
        Me.txtLanguageDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtLanguageDescription.Border.Class = "TextBoxBorder"
        Me.txtLanguageDescription.Location = New System.Drawing.Point(3, 138)
        Me.txtLanguageDescription.MaxLength = 254
        Me.txtLanguageDescription.Name = "txtLanguageDescription"
        Me.txtLanguageDescription.Size = New System.Drawing.Size(318, 23)
        Me.txtLanguageDescription.TabIndex = 4
        '
        'lblDescriptionInformation
        '
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 180)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(318, 50)
        Me.lblDescriptionInformation.TabIndex = 5
        Me.lblDescriptionInformation.Text = "Describe your language tier. It is a good practice to use a detailed description" & _
            " that will help others understand which language tier they are managing in the ap" & _
            "plication."
        '
        'LanguagesEnterName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.txtLanguageDescription)
        Me.Controls.Add(Me.lblLanguageDescription)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblNameInformation)
        Me.Controls.Add(Me.txtLanguageName)
        Me.Controls.Add(Me.lblLanguageName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "LanguagesEnterName"
        Me.Size = New System.Drawing.Size(321, 307)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblNameInformation As System.Windows.Forms.Label
    Friend WithEvents txtLanguageName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblLanguageName As System.Windows.Forms.Label
    Friend WithEvents lblLanguageDescription As System.Windows.Forms.Label
    Friend WithEvents txtLanguageDescription As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label
End Class
