<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ButtonFunctionEnterTimedPrice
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ButtonFunctionEnterTimedPrice))
        Me.txtTimedPrice = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblTimedPrice = New System.Windows.Forms.Label
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtTimedPrice
        '
        Me.txtTimedPrice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtTimedPrice.Border.Class = "TextBoxBorder"
        Me.txtTimedPrice.Location = New System.Drawing.Point(3, 18)
        Me.txtTimedPrice.MaxLength = 7
        Me.txtTimedPrice.Name = "txtTimedPrice"
        Me.txtTimedPrice.Size = New System.Drawing.Size(278, 23)
        Me.txtTimedPrice.TabIndex = 1
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(3, 60)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(278, 80)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = resources.GetString("lblDescription.Text")
        '
        'lblTimedPrice
        '
        Me.lblTimedPrice.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTimedPrice.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimedPrice.Location = New System.Drawing.Point(0, 0)
        Me.lblTimedPrice.Name = "lblTimedPrice"
        Me.lblTimedPrice.Size = New System.Drawing.Size(284, 15)
        Me.lblTimedPrice.TabIndex = 0
        Me.lblTimedPrice.Text = "Enter the timed price amount"
        Me.lblTimedPrice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'ButtonFunctionEnterTimedPrice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.txtTimedPrice)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblTimedPrice)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionEnterTimedPrice"
        Me.Size = New System.Drawing.Size(284, 234)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtTimedPrice As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblTimedPrice As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label

End Class
