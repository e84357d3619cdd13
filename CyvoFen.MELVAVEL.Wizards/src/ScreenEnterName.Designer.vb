<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ScreenEnterName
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
        Me.txtScreenName = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblScreenName = New System.Windows.Forms.Label
        Me.lblScreenDescription = New System.Windows.Forms.Label
        Me.lblDescriptionInformation = New System.Windows.Forms.Label
        Me.txtScreenDescription = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 230)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(348, 50)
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
        Me.lblNameInformation.Size = New System.Drawing.Size(351, 50)
        Me.lblNameInformation.TabIndex = 2
        Me.lblNameInformation.Text = "The screen name will be used throughout the application."
        '
        'txtScreenName
        '
        Me.txtScreenName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtScreenName.Border.Class = "TextBoxBorder"
        Me.txtScreenName.Location = New System.Drawing.Point(3, 18)
        Me.txtScreenName.MaxLength = 22
        Me.txtScreenName.Name = "txtScreenName"
        Me.txtScreenName.Size = New System.Drawing.Size(348, 23)
        Me.txtScreenName.TabIndex = 1
        '
        'lblScreenName
        '
        Me.lblScreenName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblScreenName.Location = New System.Drawing.Point(0, 0)
        Me.lblScreenName.Name = "lblScreenName"
        Me.lblScreenName.Size = New System.Drawing.Size(354, 15)
        Me.lblScreenName.TabIndex = 0
        Me.lblScreenName.Text = "Screen name"
        Me.lblScreenName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblScreenDescription
        '
        Me.lblScreenDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblScreenDescription.Location = New System.Drawing.Point(0, 120)
        Me.lblScreenDescription.Name = "lblScreenDescription"
        Me.lblScreenDescription.Size = New System.Drawing.Size(351, 15)
        Me.lblScreenDescription.TabIndex = 3
        Me.lblScreenDescription.Text = "Screen description"
        Me.lblScreenDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescriptionInformation
        '
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 180)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(348, 50)
        Me.lblDescriptionInformation.TabIndex = 5
        Me.lblDescriptionInformation.Text = "Describe your order screen. It is a good practise to use a detailed description t" & _
            "hat will help others understand which screen they are managing in the applicatio" & _
            "n."
        '
        'txtScreenDescription
        '
        Me.txtScreenDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtScreenDescription.Border.Class = "TextBoxBorder"
        Me.txtScreenDescription.Location = New System.Drawing.Point(3, 138)
        Me.txtScreenDescription.MaxLength = 254
        Me.txtScreenDescription.Name = "txtScreenDescription"
        Me.txtScreenDescription.Size = New System.Drawing.Size(348, 23)
        Me.txtScreenDescription.TabIndex = 4
        '
        'ScreenEnterName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.txtScreenDescription)
        Me.Controls.Add(Me.lblScreenDescription)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblNameInformation)
        Me.Controls.Add(Me.txtScreenName)
        Me.Controls.Add(Me.lblScreenName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ScreenEnterName"
        Me.Size = New System.Drawing.Size(354, 332)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblNameInformation As System.Windows.Forms.Label
    Friend WithEvents txtScreenName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblScreenName As System.Windows.Forms.Label
    Friend WithEvents lblScreenDescription As System.Windows.Forms.Label
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label
    Friend WithEvents txtScreenDescription As DevComponents.DotNetBar.Controls.TextBoxX

End Class
