<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ShiftTierEnterName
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
        Me.lblShiftTierName = New System.Windows.Forms.Label
        Me.txtShiftTierName = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblShiftTierDescription = New System.Windows.Forms.Label
        Me.txtShiftTierDescription = New DevComponents.DotNetBar.Controls.TextBoxX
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
        Me.lblErrorMessage.Size = New System.Drawing.Size(328, 50)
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
        Me.lblNameInformation.Size = New System.Drawing.Size(328, 50)
        Me.lblNameInformation.TabIndex = 2
        Me.lblNameInformation.Text = "The shift tier name will be used throughout the application."
        '
        'lblShiftTierName
        '
        Me.lblShiftTierName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblShiftTierName.Location = New System.Drawing.Point(0, 0)
        Me.lblShiftTierName.Name = "lblShiftTierName"
        Me.lblShiftTierName.Size = New System.Drawing.Size(334, 15)
        Me.lblShiftTierName.TabIndex = 0
        Me.lblShiftTierName.Text = "Shift tier name"
        Me.lblShiftTierName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShiftTierName
        '
        Me.txtShiftTierName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtShiftTierName.Border.Class = "TextBoxBorder"
        Me.txtShiftTierName.Location = New System.Drawing.Point(3, 18)
        Me.txtShiftTierName.MaxLength = 254
        Me.txtShiftTierName.Name = "txtShiftTierName"
        Me.txtShiftTierName.Size = New System.Drawing.Size(328, 23)
        Me.txtShiftTierName.TabIndex = 1
        '
        'lblShiftTierDescription
        '
        Me.lblShiftTierDescription.Location = New System.Drawing.Point(0, 120)
        Me.lblShiftTierDescription.Name = "lblShiftTierDescription"
        Me.lblShiftTierDescription.Size = New System.Drawing.Size(386, 15)
        Me.lblShiftTierDescription.TabIndex = 3
        Me.lblShiftTierDescription.Text = "Shift tier description"
        Me.lblShiftTierDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShiftTierDescription
        '
        Me.txtShiftTierDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtShiftTierDescription.Border.Class = "TextBoxBorder"
        Me.txtShiftTierDescription.Location = New System.Drawing.Point(3, 138)
        Me.txtShiftTierDescription.MaxLength = 254
        Me.txtShiftTierDescription.Name = "txtShiftTierDescription"
        Me.txtShiftTierDescription.Size = New System.Drawing.Size(328, 23)
        Me.txtShiftTierDescription.TabIndex = 4
        '
        'lblDescriptionInformation
        '
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 180)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(328, 50)
        Me.lblDescriptionInformation.TabIndex = 5
        Me.lblDescriptionInformation.Text = "Describe your shift tier. It is a good practice to use a detailed description tha" & _
            "t will help others understand which shift tier they are managing in the applicat" & _
            "ion."
        '
        'ShiftTierEnterName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtShiftTierDescription)
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.lblShiftTierDescription)
        Me.Controls.Add(Me.txtShiftTierName)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblNameInformation)
        Me.Controls.Add(Me.lblShiftTierName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ShiftTierEnterName"
        Me.Size = New System.Drawing.Size(334, 291)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblNameInformation As System.Windows.Forms.Label
    Friend WithEvents lblShiftTierName As System.Windows.Forms.Label
    Friend WithEvents txtShiftTierName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblShiftTierDescription As System.Windows.Forms.Label
    Friend WithEvents txtShiftTierDescription As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label

End Class
