<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonFunctionEnterAdjustments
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
        Me.txtAmount = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblAmount = New System.Windows.Forms.Label
        Me.txtPayTypeNumber = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblPayTypeNumber = New System.Windows.Forms.Label
        Me.txtTipAmount = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblTipAmount = New System.Windows.Forms.Label
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtAmount
        '
        Me.txtAmount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtAmount.Border.Class = "TextBoxBorder"
        Me.txtAmount.Location = New System.Drawing.Point(3, 18)
        Me.txtAmount.MaxLength = 7
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(278, 23)
        Me.txtAmount.TabIndex = 1
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(3, 123)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(278, 50)
        Me.lblDescription.TabIndex = 4
        Me.lblDescription.Text = "The adjusted check will close to this POSitouch payment type."
        '
        'lblAmount
        '
        Me.lblAmount.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAmount.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmount.Location = New System.Drawing.Point(0, 0)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(284, 15)
        Me.lblAmount.TabIndex = 0
        Me.lblAmount.Text = "Enter the sales amount (including tax)"
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPayTypeNumber
        '
        Me.txtPayTypeNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtPayTypeNumber.Border.Class = "TextBoxBorder"
        Me.txtPayTypeNumber.Location = New System.Drawing.Point(3, 87)
        Me.txtPayTypeNumber.MaxLength = 7
        Me.txtPayTypeNumber.Name = "txtPayTypeNumber"
        Me.txtPayTypeNumber.Size = New System.Drawing.Size(278, 23)
        Me.txtPayTypeNumber.TabIndex = 3
        '
        'lblPayTypeNumber
        '
        Me.lblPayTypeNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPayTypeNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayTypeNumber.Location = New System.Drawing.Point(0, 69)
        Me.lblPayTypeNumber.Name = "lblPayTypeNumber"
        Me.lblPayTypeNumber.Size = New System.Drawing.Size(284, 15)
        Me.lblPayTypeNumber.TabIndex = 2
        Me.lblPayTypeNumber.Text = "Enter the POSitouch pay type number"
        Me.lblPayTypeNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTipAmount
        '
        Me.txtTipAmount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtTipAmount.Border.Class = "TextBoxBorder"
        Me.txtTipAmount.Location = New System.Drawing.Point(3, 213)
        Me.txtTipAmount.MaxLength = 7
        Me.txtTipAmount.Name = "txtTipAmount"
        Me.txtTipAmount.Size = New System.Drawing.Size(278, 23)
        Me.txtTipAmount.TabIndex = 6
        '
        'lblTipAmount
        '
        Me.lblTipAmount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTipAmount.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipAmount.Location = New System.Drawing.Point(0, 195)
        Me.lblTipAmount.Name = "lblTipAmount"
        Me.lblTipAmount.Size = New System.Drawing.Size(284, 15)
        Me.lblTipAmount.TabIndex = 5
        Me.lblTipAmount.Text = "Enter the tip amount"
        Me.lblTipAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 255)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(278, 50)
        Me.lblErrorMessage.TabIndex = 7
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'ButtonFunctionEnterAdjustments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.txtTipAmount)
        Me.Controls.Add(Me.lblTipAmount)
        Me.Controls.Add(Me.txtPayTypeNumber)
        Me.Controls.Add(Me.lblPayTypeNumber)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblAmount)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionEnterAdjustments"
        Me.Size = New System.Drawing.Size(284, 354)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtAmount As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtPayTypeNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblPayTypeNumber As System.Windows.Forms.Label
    Friend WithEvents txtTipAmount As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblTipAmount As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label

End Class
