<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CouponEnterCompQuantity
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
        Me.lblCompQuantity = New System.Windows.Forms.Label
        Me.txtCompQuantity = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblCompQuantity
        '
        Me.lblCompQuantity.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCompQuantity.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblCompQuantity.Location = New System.Drawing.Point(0, 0)
        Me.lblCompQuantity.Name = "lblCompQuantity"
        Me.lblCompQuantity.Size = New System.Drawing.Size(390, 15)
        Me.lblCompQuantity.TabIndex = 0
        Me.lblCompQuantity.Text = "Enter Quantity"
        Me.lblCompQuantity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCompQuantity
        '
        Me.txtCompQuantity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCompQuantity.Border.Class = "TextBoxBorder"
        Me.txtCompQuantity.Location = New System.Drawing.Point(3, 18)
        Me.txtCompQuantity.MaxLength = 3
        Me.txtCompQuantity.Name = "txtCompQuantity"
        Me.txtCompQuantity.Size = New System.Drawing.Size(384, 23)
        Me.txtCompQuantity.TabIndex = 1
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(3, 60)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(384, 50)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Enter the amount of items that will be comped when this coupon is taken"
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 274)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(390, 15)
        Me.lnkHelp.TabIndex = 4
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "What should I do?"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 140)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(384, 80)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'CouponEnterCompQuantity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.txtCompQuantity)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblCompQuantity)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponEnterCompQuantity"
        Me.Size = New System.Drawing.Size(390, 289)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblCompQuantity As System.Windows.Forms.Label
    Friend WithEvents txtCompQuantity As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label

End Class
