<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriceTierEnterName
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
        Me.lblPriceTierName = New System.Windows.Forms.Label()
        Me.lblNameInformation = New System.Windows.Forms.Label()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.txtPriceTierName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblPriceTierDescription = New System.Windows.Forms.Label()
        Me.txtPriceTierDescription = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblDescriptionInformation = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblPriceTierName
        '
        Me.lblPriceTierName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPriceTierName.Location = New System.Drawing.Point(0, 0)
        Me.lblPriceTierName.Name = "lblPriceTierName"
        Me.lblPriceTierName.Size = New System.Drawing.Size(333, 15)
        Me.lblPriceTierName.TabIndex = 0
        Me.lblPriceTierName.Text = "Price Tier Name"
        '
        'lblNameInformation
        '
        Me.lblNameInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNameInformation.Location = New System.Drawing.Point(3, 60)
        Me.lblNameInformation.Name = "lblNameInformation"
        Me.lblNameInformation.Size = New System.Drawing.Size(323, 50)
        Me.lblNameInformation.TabIndex = 2
        Me.lblNameInformation.Text = "The price tier name will be used throughout the application."
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 230)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(323, 50)
        Me.lblErrorMessage.TabIndex = 6
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'txtPriceTierName
        '
        Me.txtPriceTierName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtPriceTierName.Border.Class = "TextBoxBorder"
        Me.txtPriceTierName.Location = New System.Drawing.Point(3, 18)
        Me.txtPriceTierName.MaxLength = 254
        Me.txtPriceTierName.Name = "txtPriceTierName"
        Me.txtPriceTierName.Size = New System.Drawing.Size(323, 23)
        Me.txtPriceTierName.TabIndex = 1
        '
        'lblPriceTierDescription
        '
        Me.lblPriceTierDescription.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriceTierDescription.Location = New System.Drawing.Point(0, 120)
        Me.lblPriceTierDescription.Name = "lblPriceTierDescription"
        Me.lblPriceTierDescription.Size = New System.Drawing.Size(329, 15)
        Me.lblPriceTierDescription.TabIndex = 3
        Me.lblPriceTierDescription.Text = "Price tier description"
        Me.lblPriceTierDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPriceTierDescription
        '
        Me.txtPriceTierDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtPriceTierDescription.Border.Class = "TextBoxBorder"
        Me.txtPriceTierDescription.Location = New System.Drawing.Point(3, 138)
        Me.txtPriceTierDescription.MaxLength = 254
        Me.txtPriceTierDescription.Name = "txtPriceTierDescription"
        Me.txtPriceTierDescription.Size = New System.Drawing.Size(323, 23)
        Me.txtPriceTierDescription.TabIndex = 4
        '
        'lblDescriptionInformation
        '
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 180)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(323, 50)
        Me.lblDescriptionInformation.TabIndex = 5
        Me.lblDescriptionInformation.Text = "Describe your price tier. It is a good practice to use a detailed description tha" & _
            "t will help others understand which price tier they are managing in the applicat" & _
            "ion."
        '
        'PriceTierEnterName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtPriceTierDescription)
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.lblPriceTierDescription)
        Me.Controls.Add(Me.txtPriceTierName)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblNameInformation)
        Me.Controls.Add(Me.lblPriceTierName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PriceTierEnterName"
        Me.Size = New System.Drawing.Size(333, 332)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPriceTierName As System.Windows.Forms.Label
    Friend WithEvents lblNameInformation As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents txtPriceTierName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblPriceTierDescription As System.Windows.Forms.Label
    Friend WithEvents txtPriceTierDescription As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label
End Class
