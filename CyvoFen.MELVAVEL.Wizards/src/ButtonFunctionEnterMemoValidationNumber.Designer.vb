<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ButtonFunctionEnterMemoValidationNumber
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
        Me.txtMemoValidationNumber = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblMemoValidationNumber = New System.Windows.Forms.Label
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtMemoValidationNumber
        '
        Me.txtMemoValidationNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtMemoValidationNumber.Border.Class = "TextBoxBorder"
        Me.txtMemoValidationNumber.Location = New System.Drawing.Point(3, 18)
        Me.txtMemoValidationNumber.MaxLength = 7
        Me.txtMemoValidationNumber.Name = "txtMemoValidationNumber"
        Me.txtMemoValidationNumber.Size = New System.Drawing.Size(278, 23)
        Me.txtMemoValidationNumber.TabIndex = 1
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(3, 60)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(278, 80)
        Me.lblDescription.TabIndex = 2
        '
        'lblMemoValidationNumber
        '
        Me.lblMemoValidationNumber.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMemoValidationNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMemoValidationNumber.Location = New System.Drawing.Point(0, 0)
        Me.lblMemoValidationNumber.Name = "lblMemoValidationNumber"
        Me.lblMemoValidationNumber.Size = New System.Drawing.Size(284, 15)
        Me.lblMemoValidationNumber.TabIndex = 0
        Me.lblMemoValidationNumber.Text = "Enter the number associated with validation file."
        Me.lblMemoValidationNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 140)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(278, 80)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'ButtonFunctionEnterMemoValidationNumber
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.txtMemoValidationNumber)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblMemoValidationNumber)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionEnterMemoValidationNumber"
        Me.Size = New System.Drawing.Size(284, 234)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtMemoValidationNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblMemoValidationNumber As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label

End Class
