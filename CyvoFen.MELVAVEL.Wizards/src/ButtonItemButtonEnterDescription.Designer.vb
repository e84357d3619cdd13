<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ButtonItemButtonEnterDescription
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
        Me.txtButtonDescription = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblButtonDescription = New System.Windows.Forms.Label()
        Me.txtButtonName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.llblButtonName = New System.Windows.Forms.Label()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lblBitmapNumber = New System.Windows.Forms.Label()
        Me.txtBitmapNumber = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.buttonConfig = New CyvoFen.MELVAVEL.Wizards.POSiButtonConfig()
        Me.SuspendLayout()
        '
        'txtButtonDescription
        '
        Me.txtButtonDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtButtonDescription.Border.Class = "TextBoxBorder"
        Me.txtButtonDescription.Location = New System.Drawing.Point(3, 65)
        Me.txtButtonDescription.MaxLength = 254
        Me.txtButtonDescription.Name = "txtButtonDescription"
        Me.txtButtonDescription.Size = New System.Drawing.Size(595, 23)
        Me.txtButtonDescription.TabIndex = 3
        '
        'lblButtonDescription
        '
        Me.lblButtonDescription.Location = New System.Drawing.Point(0, 47)
        Me.lblButtonDescription.Name = "lblButtonDescription"
        Me.lblButtonDescription.Size = New System.Drawing.Size(598, 15)
        Me.lblButtonDescription.TabIndex = 2
        Me.lblButtonDescription.Text = "Button description"
        Me.lblButtonDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtButtonName
        '
        Me.txtButtonName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtButtonName.Border.Class = "TextBoxBorder"
        Me.txtButtonName.Location = New System.Drawing.Point(3, 18)
        Me.txtButtonName.MaxLength = 16
        Me.txtButtonName.Name = "txtButtonName"
        Me.txtButtonName.Size = New System.Drawing.Size(300, 23)
        Me.txtButtonName.TabIndex = 1
        '
        'llblButtonName
        '
        Me.llblButtonName.Dock = System.Windows.Forms.DockStyle.Top
        Me.llblButtonName.Location = New System.Drawing.Point(0, 0)
        Me.llblButtonName.Name = "llblButtonName"
        Me.llblButtonName.Size = New System.Drawing.Size(598, 15)
        Me.llblButtonName.TabIndex = 0
        Me.llblButtonName.Text = "Button Name"
        Me.llblButtonName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 351)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(595, 15)
        Me.lblErrorMessage.TabIndex = 5
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lblBitmapNumber
        '
        Me.lblBitmapNumber.AutoSize = True
        Me.lblBitmapNumber.Location = New System.Drawing.Point(319, 0)
        Me.lblBitmapNumber.Name = "lblBitmapNumber"
        Me.lblBitmapNumber.Size = New System.Drawing.Size(278, 15)
        Me.lblBitmapNumber.TabIndex = 6
        Me.lblBitmapNumber.Text = "Enter Bitmap Number (Leave at ""0"" if not assigned.)"
        '
        'txtBitmapNumber
        '
        Me.txtBitmapNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtBitmapNumber.Border.Class = "TextBoxBorder"
        Me.txtBitmapNumber.Location = New System.Drawing.Point(320, 18)
        Me.txtBitmapNumber.MaxLength = 3
        Me.txtBitmapNumber.Name = "txtBitmapNumber"
        Me.txtBitmapNumber.Size = New System.Drawing.Size(275, 23)
        Me.txtBitmapNumber.TabIndex = 7
        '
        'buttonConfig
        '
        Me.buttonConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonConfig.BindableTextBox = Me.txtButtonName
        Me.buttonConfig.CellColor = CType(0, Byte)
        Me.buttonConfig.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.buttonConfig.Location = New System.Drawing.Point(3, 94)
        Me.buttonConfig.MinimumSize = New System.Drawing.Size(467, 208)
        Me.buttonConfig.Name = "buttonConfig"
        Me.buttonConfig.Size = New System.Drawing.Size(595, 254)
        Me.buttonConfig.TabIndex = 4
        '
        'ButtonItemButtonEnterDescription
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtBitmapNumber)
        Me.Controls.Add(Me.lblBitmapNumber)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.txtButtonName)
        Me.Controls.Add(Me.llblButtonName)
        Me.Controls.Add(Me.buttonConfig)
        Me.Controls.Add(Me.txtButtonDescription)
        Me.Controls.Add(Me.lblButtonDescription)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonItemButtonEnterDescription"
        Me.Size = New System.Drawing.Size(598, 375)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtButtonDescription As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblButtonDescription As System.Windows.Forms.Label
    Friend WithEvents buttonConfig As POSiButtonConfig
    Friend WithEvents txtButtonName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents llblButtonName As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblBitmapNumber As System.Windows.Forms.Label
    Friend WithEvents txtBitmapNumber As DevComponents.DotNetBar.Controls.TextBoxX

End Class
