<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class MenuEnterAdvancedProperties5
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
        Me.grpPoints = New System.Windows.Forms.GroupBox
        Me.ckOverridePoints = New System.Windows.Forms.CheckBox
        Me.lblOverridePoints = New System.Windows.Forms.Label
        Me.grpKitchenVideo = New System.Windows.Forms.GroupBox
        Me.cmbForegroundColor = New TorreTo.Shell.POSButtonComboBox
        Me.cmbBackgroundColor = New TorreTo.Shell.POSButtonComboBox
        Me.lblForegroundColorInformation = New System.Windows.Forms.Label
        Me.lblBackgroundColorInformation = New System.Windows.Forms.Label
        Me.lblForegroundColor = New System.Windows.Forms.Label
        Me.lblBackgroundColor = New System.Windows.Forms.Label
        Me.grpStationNumber = New System.Windows.Forms.GroupBox
        Me.txtStationNumber = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblStationNumber = New System.Windows.Forms.Label
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.grpPoints.SuspendLayout()
        Me.grpKitchenVideo.SuspendLayout()
        Me.grpStationNumber.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpPoints
        '
        Me.grpPoints.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPoints.Controls.Add(Me.ckOverridePoints)
        Me.grpPoints.Controls.Add(Me.lblOverridePoints)
        Me.grpPoints.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpPoints.Location = New System.Drawing.Point(3, 249)
        Me.grpPoints.Name = "grpPoints"
        Me.grpPoints.Size = New System.Drawing.Size(466, 74)
        Me.grpPoints.TabIndex = 2
        Me.grpPoints.TabStop = False
        Me.grpPoints.Text = "Points"
        '
        'ckOverridePoints
        '
        Me.ckOverridePoints.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckOverridePoints.AutoSize = True
        Me.ckOverridePoints.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckOverridePoints.Location = New System.Drawing.Point(6, 22)
        Me.ckOverridePoints.Name = "ckOverridePoints"
        Me.ckOverridePoints.Size = New System.Drawing.Size(160, 19)
        Me.ckOverridePoints.TabIndex = 0
        Me.ckOverridePoints.Text = "&Override assigning points"
        Me.ckOverridePoints.UseVisualStyleBackColor = True
        '
        'lblOverridePoints
        '
        Me.lblOverridePoints.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOverridePoints.Location = New System.Drawing.Point(6, 44)
        Me.lblOverridePoints.Name = "lblOverridePoints"
        Me.lblOverridePoints.Size = New System.Drawing.Size(454, 25)
        Me.lblOverridePoints.TabIndex = 1
        Me.lblOverridePoints.Text = "Enable this option if you do not want orders from this menu assigning points to c" & _
            "hecks."
        '
        'grpKitchenVideo
        '
        Me.grpKitchenVideo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpKitchenVideo.Controls.Add(Me.cmbForegroundColor)
        Me.grpKitchenVideo.Controls.Add(Me.cmbBackgroundColor)
        Me.grpKitchenVideo.Controls.Add(Me.lblForegroundColorInformation)
        Me.grpKitchenVideo.Controls.Add(Me.lblBackgroundColorInformation)
        Me.grpKitchenVideo.Controls.Add(Me.lblForegroundColor)
        Me.grpKitchenVideo.Controls.Add(Me.lblBackgroundColor)
        Me.grpKitchenVideo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpKitchenVideo.Location = New System.Drawing.Point(3, 3)
        Me.grpKitchenVideo.Name = "grpKitchenVideo"
        Me.grpKitchenVideo.Size = New System.Drawing.Size(466, 157)
        Me.grpKitchenVideo.TabIndex = 0
        Me.grpKitchenVideo.TabStop = False
        Me.grpKitchenVideo.Text = "Kitchen Video"
        '
        'cmbForegroundColor
        '
        Me.cmbForegroundColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbForegroundColor.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbForegroundColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbForegroundColor.FormattingEnabled = True
        Me.cmbForegroundColor.Location = New System.Drawing.Point(6, 105)
        Me.cmbForegroundColor.Name = "cmbForegroundColor"
        Me.cmbForegroundColor.Size = New System.Drawing.Size(454, 24)
        Me.cmbForegroundColor.TabIndex = 4
        '
        'cmbBackgroundColor
        '
        Me.cmbBackgroundColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbBackgroundColor.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbBackgroundColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBackgroundColor.FormattingEnabled = True
        Me.cmbBackgroundColor.Location = New System.Drawing.Point(6, 37)
        Me.cmbBackgroundColor.Name = "cmbBackgroundColor"
        Me.cmbBackgroundColor.Size = New System.Drawing.Size(454, 24)
        Me.cmbBackgroundColor.TabIndex = 1
        '
        'lblForegroundColorInformation
        '
        Me.lblForegroundColorInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblForegroundColorInformation.Location = New System.Drawing.Point(6, 132)
        Me.lblForegroundColorInformation.Name = "lblForegroundColorInformation"
        Me.lblForegroundColorInformation.Size = New System.Drawing.Size(454, 15)
        Me.lblForegroundColorInformation.TabIndex = 5
        Me.lblForegroundColorInformation.Text = "The menu header displays at the top of a kitchen video."
        '
        'lblBackgroundColorInformation
        '
        Me.lblBackgroundColorInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBackgroundColorInformation.Location = New System.Drawing.Point(6, 64)
        Me.lblBackgroundColorInformation.Name = "lblBackgroundColorInformation"
        Me.lblBackgroundColorInformation.Size = New System.Drawing.Size(454, 15)
        Me.lblBackgroundColorInformation.TabIndex = 2
        Me.lblBackgroundColorInformation.Text = "The menu header displays at the top of a kitchen video."
        '
        'lblForegroundColor
        '
        Me.lblForegroundColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblForegroundColor.Location = New System.Drawing.Point(3, 87)
        Me.lblForegroundColor.Name = "lblForegroundColor"
        Me.lblForegroundColor.Size = New System.Drawing.Size(457, 15)
        Me.lblForegroundColor.TabIndex = 3
        Me.lblForegroundColor.Text = "Select a color for the font of the menu header "
        '
        'lblBackgroundColor
        '
        Me.lblBackgroundColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBackgroundColor.Location = New System.Drawing.Point(3, 19)
        Me.lblBackgroundColor.Name = "lblBackgroundColor"
        Me.lblBackgroundColor.Size = New System.Drawing.Size(457, 15)
        Me.lblBackgroundColor.TabIndex = 0
        Me.lblBackgroundColor.Text = "Select a color for the background of the menu header "
        '
        'grpStationNumber
        '
        Me.grpStationNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStationNumber.Controls.Add(Me.txtStationNumber)
        Me.grpStationNumber.Controls.Add(Me.lblStationNumber)
        Me.grpStationNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpStationNumber.Location = New System.Drawing.Point(3, 166)
        Me.grpStationNumber.Name = "grpStationNumber"
        Me.grpStationNumber.Size = New System.Drawing.Size(466, 77)
        Me.grpStationNumber.TabIndex = 1
        Me.grpStationNumber.TabStop = False
        Me.grpStationNumber.Text = "Station number"
        '
        'txtStationNumber
        '
        Me.txtStationNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStationNumber.Border.Class = "TextBoxBorder"
        Me.txtStationNumber.Location = New System.Drawing.Point(6, 37)
        Me.txtStationNumber.MaxLength = 2
        Me.txtStationNumber.Name = "txtStationNumber"
        Me.txtStationNumber.Size = New System.Drawing.Size(454, 23)
        Me.txtStationNumber.TabIndex = 1
        '
        'lblStationNumber
        '
        Me.lblStationNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStationNumber.Location = New System.Drawing.Point(3, 19)
        Me.lblStationNumber.Name = "lblStationNumber"
        Me.lblStationNumber.Size = New System.Drawing.Size(457, 15)
        Me.lblStationNumber.TabIndex = 0
        Me.lblStationNumber.Text = "Enter station number"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 326)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(463, 50)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 402)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(475, 15)
        Me.lnkHelp.TabIndex = 4
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "More Information"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuEnterAdvancedProperties5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.grpStationNumber)
        Me.Controls.Add(Me.grpKitchenVideo)
        Me.Controls.Add(Me.grpPoints)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuEnterAdvancedProperties5"
        Me.Size = New System.Drawing.Size(475, 417)
        Me.grpPoints.ResumeLayout(False)
        Me.grpPoints.PerformLayout()
        Me.grpKitchenVideo.ResumeLayout(False)
        Me.grpStationNumber.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpPoints As System.Windows.Forms.GroupBox
    Friend WithEvents ckOverridePoints As System.Windows.Forms.CheckBox
    Friend WithEvents lblOverridePoints As System.Windows.Forms.Label
    Friend WithEvents grpKitchenVideo As System.Windows.Forms.GroupBox
    Friend WithEvents lblForegroundColorInformation As System.Windows.Forms.Label
    Friend WithEvents lblBackgroundColorInformation As System.Windows.Forms.Label
    Friend WithEvents lblForegroundColor As System.Windows.Forms.Label
    Friend WithEvents lblBackgroundColor As System.Windows.Forms.Label
    Friend WithEvents grpStationNumber As System.Windows.Forms.GroupBox
    Friend WithEvents txtStationNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblStationNumber As System.Windows.Forms.Label
    Friend WithEvents cmbBackgroundColor As TorreTo.Shell.POSButtonComboBox
    Friend WithEvents cmbForegroundColor As TorreTo.Shell.POSButtonComboBox
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel

End Class
