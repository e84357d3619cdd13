<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemSelectAdvancedAdditionalOptions2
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
        Me.grpSaleReportOptions = New System.Windows.Forms.GroupBox
        Me.lblSequenceNumberDescription = New System.Windows.Forms.Label
        Me.txtSequenceNumber = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblSequenceNumber = New System.Windows.Forms.Label
        Me.grpMiscOptions = New System.Windows.Forms.GroupBox
        Me.txtAlternateId = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblItemId = New System.Windows.Forms.Label
        Me.lblAlternateNumberDescription = New System.Windows.Forms.Label
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.lnkHelpLink = New System.Windows.Forms.LinkLabel
        Me.grpSaleReportOptions.SuspendLayout()
        Me.grpMiscOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpSaleReportOptions
        '
        Me.grpSaleReportOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSaleReportOptions.Controls.Add(Me.lblSequenceNumberDescription)
        Me.grpSaleReportOptions.Controls.Add(Me.txtSequenceNumber)
        Me.grpSaleReportOptions.Controls.Add(Me.lblSequenceNumber)
        Me.grpSaleReportOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.grpSaleReportOptions.Location = New System.Drawing.Point(3, 0)
        Me.grpSaleReportOptions.Name = "grpSaleReportOptions"
        Me.grpSaleReportOptions.Size = New System.Drawing.Size(447, 120)
        Me.grpSaleReportOptions.TabIndex = 0
        Me.grpSaleReportOptions.TabStop = False
        Me.grpSaleReportOptions.Text = "Item sales trend report options"
        '
        'lblSequenceNumberDescription
        '
        Me.lblSequenceNumberDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSequenceNumberDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSequenceNumberDescription.Location = New System.Drawing.Point(6, 79)
        Me.lblSequenceNumberDescription.Name = "lblSequenceNumberDescription"
        Me.lblSequenceNumberDescription.Size = New System.Drawing.Size(435, 30)
        Me.lblSequenceNumberDescription.TabIndex = 2
        Me.lblSequenceNumberDescription.Text = "This is used as a sorting option for items within minor categories on the item sa" & _
            "les trend report in POSitouch."
        '
        'txtSequenceNumber
        '
        Me.txtSequenceNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSequenceNumber.Border.Class = "TextBoxBorder"
        Me.txtSequenceNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtSequenceNumber.Location = New System.Drawing.Point(6, 39)
        Me.txtSequenceNumber.MaxLength = 4
        Me.txtSequenceNumber.Name = "txtSequenceNumber"
        Me.txtSequenceNumber.Size = New System.Drawing.Size(435, 23)
        Me.txtSequenceNumber.TabIndex = 1
        '
        'lblSequenceNumber
        '
        Me.lblSequenceNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSequenceNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSequenceNumber.Location = New System.Drawing.Point(3, 21)
        Me.lblSequenceNumber.Name = "lblSequenceNumber"
        Me.lblSequenceNumber.Size = New System.Drawing.Size(407, 15)
        Me.lblSequenceNumber.TabIndex = 0
        Me.lblSequenceNumber.Text = "Enter a sequence number for the item sales trend report "
        Me.lblSequenceNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpMiscOptions
        '
        Me.grpMiscOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMiscOptions.Controls.Add(Me.txtAlternateId)
        Me.grpMiscOptions.Controls.Add(Me.lblItemId)
        Me.grpMiscOptions.Controls.Add(Me.lblAlternateNumberDescription)
        Me.grpMiscOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.grpMiscOptions.Location = New System.Drawing.Point(3, 137)
        Me.grpMiscOptions.Name = "grpMiscOptions"
        Me.grpMiscOptions.Size = New System.Drawing.Size(447, 126)
        Me.grpMiscOptions.TabIndex = 1
        Me.grpMiscOptions.TabStop = False
        Me.grpMiscOptions.Text = "Misc options"
        '
        'txtAlternateId
        '
        Me.txtAlternateId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAlternateId.Border.Class = "TextBoxBorder"
        Me.txtAlternateId.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtAlternateId.Location = New System.Drawing.Point(6, 45)
        Me.txtAlternateId.MaxLength = 10
        Me.txtAlternateId.Name = "txtAlternateId"
        Me.txtAlternateId.Size = New System.Drawing.Size(435, 23)
        Me.txtAlternateId.TabIndex = 4
        '
        'lblItemId
        '
        Me.lblItemId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblItemId.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemId.Location = New System.Drawing.Point(3, 27)
        Me.lblItemId.Name = "lblItemId"
        Me.lblItemId.Size = New System.Drawing.Size(438, 15)
        Me.lblItemId.TabIndex = 3
        Me.lblItemId.Text = "Enter an alternate item id (Extended Description)"
        Me.lblItemId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAlternateNumberDescription
        '
        Me.lblAlternateNumberDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAlternateNumberDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlternateNumberDescription.Location = New System.Drawing.Point(3, 81)
        Me.lblAlternateNumberDescription.Name = "lblAlternateNumberDescription"
        Me.lblAlternateNumberDescription.Size = New System.Drawing.Size(438, 30)
        Me.lblAlternateNumberDescription.TabIndex = 2
        Me.lblAlternateNumberDescription.Text = "This is the item number in a third party integration that corresponds to the POSi" & _
            "touch item number. "
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(6, 293)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(438, 50)
        Me.lblErrorMessage.TabIndex = 2
        Me.lblErrorMessage.Visible = False
        '
        'lnkHelpLink
        '
        Me.lnkHelpLink.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpLink.Location = New System.Drawing.Point(0, 352)
        Me.lnkHelpLink.Name = "lnkHelpLink"
        Me.lnkHelpLink.Size = New System.Drawing.Size(456, 15)
        Me.lnkHelpLink.TabIndex = 3
        Me.lnkHelpLink.TabStop = True
        Me.lnkHelpLink.Text = "More information"
        Me.lnkHelpLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ItemSelectAdvancedAdditionalOptions2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelpLink)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.grpMiscOptions)
        Me.Controls.Add(Me.grpSaleReportOptions)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemSelectAdvancedAdditionalOptions2"
        Me.Size = New System.Drawing.Size(456, 367)
        Me.grpSaleReportOptions.ResumeLayout(False)
        Me.grpMiscOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpSaleReportOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lblSequenceNumberDescription As System.Windows.Forms.Label
    Friend WithEvents txtSequenceNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblSequenceNumber As System.Windows.Forms.Label
    Friend WithEvents grpMiscOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lblAlternateNumberDescription As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lnkHelpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents txtAlternateId As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblItemId As System.Windows.Forms.Label

End Class
