<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ItemSelectStartEndDate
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
        Me.dtEndDateEndDate = New System.Windows.Forms.DateTimePicker
        Me.dtBothStartDate = New System.Windows.Forms.DateTimePicker
        Me.dtBothEndDate = New System.Windows.Forms.DateTimePicker
        Me.lblEndDateEndDate = New System.Windows.Forms.Label
        Me.lblBothStartDate = New System.Windows.Forms.Label
        Me.lblBothEndDate = New System.Windows.Forms.Label
        Me.optLocallyManaged = New VistaRadioButton
        Me.optBoth = New VistaRadioButton
        Me.optEndDateOnly = New VistaRadioButton
        Me.optAlways = New VistaRadioButton
        Me.SuspendLayout()
        '
        'dtEndDateEndDate
        '
        Me.dtEndDateEndDate.Location = New System.Drawing.Point(163, 127)
        Me.dtEndDateEndDate.Name = "dtEndDateEndDate"
        Me.dtEndDateEndDate.Size = New System.Drawing.Size(200, 23)
        Me.dtEndDateEndDate.TabIndex = 3
        '
        'dtBothStartDate
        '
        Me.dtBothStartDate.Location = New System.Drawing.Point(163, 213)
        Me.dtBothStartDate.Name = "dtBothStartDate"
        Me.dtBothStartDate.Size = New System.Drawing.Size(200, 23)
        Me.dtBothStartDate.TabIndex = 6
        '
        'dtBothEndDate
        '
        Me.dtBothEndDate.Location = New System.Drawing.Point(163, 242)
        Me.dtBothEndDate.Name = "dtBothEndDate"
        Me.dtBothEndDate.Size = New System.Drawing.Size(200, 23)
        Me.dtBothEndDate.TabIndex = 8
        '
        'lblEndDateEndDate
        '
        Me.lblEndDateEndDate.Location = New System.Drawing.Point(89, 127)
        Me.lblEndDateEndDate.Name = "lblEndDateEndDate"
        Me.lblEndDateEndDate.Size = New System.Drawing.Size(68, 23)
        Me.lblEndDateEndDate.TabIndex = 2
        Me.lblEndDateEndDate.Text = "End Date"
        Me.lblEndDateEndDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBothStartDate
        '
        Me.lblBothStartDate.Location = New System.Drawing.Point(89, 213)
        Me.lblBothStartDate.Name = "lblBothStartDate"
        Me.lblBothStartDate.Size = New System.Drawing.Size(68, 23)
        Me.lblBothStartDate.TabIndex = 5
        Me.lblBothStartDate.Text = "Start Date"
        Me.lblBothStartDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBothEndDate
        '
        Me.lblBothEndDate.Location = New System.Drawing.Point(89, 242)
        Me.lblBothEndDate.Name = "lblBothEndDate"
        Me.lblBothEndDate.Size = New System.Drawing.Size(68, 23)
        Me.lblBothEndDate.TabIndex = 7
        Me.lblBothEndDate.Text = "End Date"
        Me.lblBothEndDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optLocallyManaged
        '
        Me.optLocallyManaged.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optLocallyManaged.BackColor = System.Drawing.Color.White
        Me.optLocallyManaged.Description = "Availability for this item will be managed locally at the site. NCM will not expo" & _
            "rt <StartDate> and <EndDate> tags for this item."
        Me.optLocallyManaged.Image = Nothing
        Me.optLocallyManaged.ImageType = VistaRadioButton.ImageTypes.WarningSheild
        Me.optLocallyManaged.Location = New System.Drawing.Point(0, 271)
        Me.optLocallyManaged.Name = "optLocallyManaged"
        Me.optLocallyManaged.Size = New System.Drawing.Size(757, 92)
        Me.optLocallyManaged.TabIndex = 9
        Me.optLocallyManaged.Text = "Locally Managed"
        '
        'optBoth
        '
        Me.optBoth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optBoth.BackColor = System.Drawing.Color.White
        Me.optBoth.Description = "After deployment, this menu item will only be available at the point of sale duri" & _
            "ng the dates you specify here."
        Me.optBoth.Image = Nothing
        Me.optBoth.ImageType = VistaRadioButton.ImageTypes.HelpShield
        Me.optBoth.Location = New System.Drawing.Point(0, 156)
        Me.optBoth.Name = "optBoth"
        Me.optBoth.Size = New System.Drawing.Size(757, 80)
        Me.optBoth.TabIndex = 4
        Me.optBoth.Text = "Start and End On A Specified Date"
        '
        'optEndDateOnly
        '
        Me.optEndDateOnly.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optEndDateOnly.BackColor = System.Drawing.Color.White
        Me.optEndDateOnly.Description = "This menu item will be discontinued on the end date you specify here."
        Me.optEndDateOnly.Image = Nothing
        Me.optEndDateOnly.ImageType = VistaRadioButton.ImageTypes.HelpShield
        Me.optEndDateOnly.Location = New System.Drawing.Point(0, 70)
        Me.optEndDateOnly.Name = "optEndDateOnly"
        Me.optEndDateOnly.Size = New System.Drawing.Size(757, 80)
        Me.optEndDateOnly.TabIndex = 1
        Me.optEndDateOnly.Text = "End On A Specified Date"
        '
        'optAlways
        '
        Me.optAlways.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optAlways.BackColor = System.Drawing.Color.White
        Me.optAlways.Checked = True
        Me.optAlways.Description = "This menu item will be available on deployment and will not have an automatic end" & _
            " date."
        Me.optAlways.Image = Nothing
        Me.optAlways.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optAlways.Location = New System.Drawing.Point(0, 3)
        Me.optAlways.Name = "optAlways"
        Me.optAlways.Size = New System.Drawing.Size(757, 80)
        Me.optAlways.TabIndex = 0
        Me.optAlways.Text = "Always Available"
        '
        'ItemSelectStartEndDate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optLocallyManaged)
        Me.Controls.Add(Me.lblBothEndDate)
        Me.Controls.Add(Me.lblBothStartDate)
        Me.Controls.Add(Me.lblEndDateEndDate)
        Me.Controls.Add(Me.dtBothEndDate)
        Me.Controls.Add(Me.dtBothStartDate)
        Me.Controls.Add(Me.dtEndDateEndDate)
        Me.Controls.Add(Me.optBoth)
        Me.Controls.Add(Me.optEndDateOnly)
        Me.Controls.Add(Me.optAlways)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemSelectStartEndDate"
        Me.Size = New System.Drawing.Size(757, 413)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optAlways As VistaRadioButton
    Friend WithEvents optEndDateOnly As VistaRadioButton
    Friend WithEvents dtEndDateEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtBothStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents optBoth As VistaRadioButton
    Friend WithEvents dtBothEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblEndDateEndDate As System.Windows.Forms.Label
    Friend WithEvents lblBothStartDate As System.Windows.Forms.Label
    Friend WithEvents lblBothEndDate As System.Windows.Forms.Label
    Friend WithEvents optLocallyManaged As VistaRadioButton
End Class
