<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonFunctionSelectPriceLevel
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
        Me.lblPriceLevel = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.cmbPriceLevel = New System.Windows.Forms.ComboBox
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblPriceLevel
        '
        Me.lblPriceLevel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPriceLevel.Location = New System.Drawing.Point(0, 0)
        Me.lblPriceLevel.Name = "lblPriceLevel"
        Me.lblPriceLevel.Size = New System.Drawing.Size(330, 15)
        Me.lblPriceLevel.TabIndex = 0
        Me.lblPriceLevel.Text = "Select a price level"
        Me.lblPriceLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(3, 60)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(324, 80)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Select the price level that you want associated to this special function button. " & _
            ""
        '
        'cmbPriceLevel
        '
        Me.cmbPriceLevel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPriceLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriceLevel.FormattingEnabled = True
        Me.cmbPriceLevel.Location = New System.Drawing.Point(3, 18)
        Me.cmbPriceLevel.Name = "cmbPriceLevel"
        Me.cmbPriceLevel.Size = New System.Drawing.Size(324, 23)
        Me.cmbPriceLevel.TabIndex = 1
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 162)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(324, 50)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'ButtonFunctionSelectPriceLevel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.cmbPriceLevel)
        Me.Controls.Add(Me.lblPriceLevel)
        Me.Controls.Add(Me.lblDescription)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionSelectPriceLevel"
        Me.Size = New System.Drawing.Size(330, 212)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPriceLevel As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents cmbPriceLevel As System.Windows.Forms.ComboBox
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label

End Class
