<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class MenuEnterAdvancedProperties3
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
        Me.grpSeatSelection = New System.Windows.Forms.GroupBox()
        Me.ckOverrideSeatSelection = New System.Windows.Forms.CheckBox()
        Me.lblOverrideSeatSelection = New System.Windows.Forms.Label()
        Me.grpClubAccountLookup = New System.Windows.Forms.GroupBox()
        Me.ckClubAccountLookup = New System.Windows.Forms.CheckBox()
        Me.lblClubAccountLookup = New System.Windows.Forms.Label()
        Me.grpHandHeldOptions = New System.Windows.Forms.GroupBox()
        Me.cmbHTTSendOption = New System.Windows.Forms.ComboBox()
        Me.lblHHTSendOption = New System.Windows.Forms.Label()
        Me.ckHandHeldMenu = New System.Windows.Forms.CheckBox()
        Me.lblHandHeldMenu = New System.Windows.Forms.Label()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.grpSeatSelection.SuspendLayout()
        Me.grpClubAccountLookup.SuspendLayout()
        Me.grpHandHeldOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpSeatSelection
        '
        Me.grpSeatSelection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSeatSelection.Controls.Add(Me.ckOverrideSeatSelection)
        Me.grpSeatSelection.Controls.Add(Me.lblOverrideSeatSelection)
        Me.grpSeatSelection.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpSeatSelection.Location = New System.Drawing.Point(3, 3)
        Me.grpSeatSelection.Name = "grpSeatSelection"
        Me.grpSeatSelection.Size = New System.Drawing.Size(469, 74)
        Me.grpSeatSelection.TabIndex = 0
        Me.grpSeatSelection.TabStop = False
        Me.grpSeatSelection.Text = "Seat Selection"
        '
        'ckOverrideSeatSelection
        '
        Me.ckOverrideSeatSelection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckOverrideSeatSelection.AutoSize = True
        Me.ckOverrideSeatSelection.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckOverrideSeatSelection.Location = New System.Drawing.Point(6, 22)
        Me.ckOverrideSeatSelection.Name = "ckOverrideSeatSelection"
        Me.ckOverrideSeatSelection.Size = New System.Drawing.Size(182, 19)
        Me.ckOverrideSeatSelection.TabIndex = 0
        Me.ckOverrideSeatSelection.Text = "&Override forced seat selection"
        Me.ckOverrideSeatSelection.UseVisualStyleBackColor = True
        '
        'lblOverrideSeatSelection
        '
        Me.lblOverrideSeatSelection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOverrideSeatSelection.Location = New System.Drawing.Point(6, 44)
        Me.lblOverrideSeatSelection.Name = "lblOverrideSeatSelection"
        Me.lblOverrideSeatSelection.Size = New System.Drawing.Size(457, 25)
        Me.lblOverrideSeatSelection.TabIndex = 1
        Me.lblOverrideSeatSelection.Text = "Enable this option to override forcing POS users to enter a seat number."
        '
        'grpClubAccountLookup
        '
        Me.grpClubAccountLookup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpClubAccountLookup.Controls.Add(Me.ckClubAccountLookup)
        Me.grpClubAccountLookup.Controls.Add(Me.lblClubAccountLookup)
        Me.grpClubAccountLookup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpClubAccountLookup.Location = New System.Drawing.Point(3, 83)
        Me.grpClubAccountLookup.Name = "grpClubAccountLookup"
        Me.grpClubAccountLookup.Size = New System.Drawing.Size(469, 73)
        Me.grpClubAccountLookup.TabIndex = 1
        Me.grpClubAccountLookup.TabStop = False
        Me.grpClubAccountLookup.Text = "Club account lookup"
        '
        'ckClubAccountLookup
        '
        Me.ckClubAccountLookup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckClubAccountLookup.AutoSize = True
        Me.ckClubAccountLookup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckClubAccountLookup.Location = New System.Drawing.Point(6, 22)
        Me.ckClubAccountLookup.Name = "ckClubAccountLookup"
        Me.ckClubAccountLookup.Size = New System.Drawing.Size(264, 19)
        Me.ckClubAccountLookup.TabIndex = 0
        Me.ckClubAccountLookup.Text = "&Disable the lookup button for club accounts. "
        Me.ckClubAccountLookup.UseVisualStyleBackColor = True
        '
        'lblClubAccountLookup
        '
        Me.lblClubAccountLookup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClubAccountLookup.Location = New System.Drawing.Point(6, 44)
        Me.lblClubAccountLookup.Name = "lblClubAccountLookup"
        Me.lblClubAccountLookup.Size = New System.Drawing.Size(457, 25)
        Me.lblClubAccountLookup.TabIndex = 1
        Me.lblClubAccountLookup.Text = "POS users will not see the club account lookup button."
        '
        'grpHandHeldOptions
        '
        Me.grpHandHeldOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpHandHeldOptions.Controls.Add(Me.cmbHTTSendOption)
        Me.grpHandHeldOptions.Controls.Add(Me.lblHHTSendOption)
        Me.grpHandHeldOptions.Controls.Add(Me.ckHandHeldMenu)
        Me.grpHandHeldOptions.Controls.Add(Me.lblHandHeldMenu)
        Me.grpHandHeldOptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpHandHeldOptions.Location = New System.Drawing.Point(3, 162)
        Me.grpHandHeldOptions.Name = "grpHandHeldOptions"
        Me.grpHandHeldOptions.Size = New System.Drawing.Size(469, 134)
        Me.grpHandHeldOptions.TabIndex = 2
        Me.grpHandHeldOptions.TabStop = False
        Me.grpHandHeldOptions.Text = "Hand held options"
        '
        'cmbHTTSendOption
        '
        Me.cmbHTTSendOption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbHTTSendOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHTTSendOption.FormattingEnabled = True
        Me.cmbHTTSendOption.Location = New System.Drawing.Point(9, 96)
        Me.cmbHTTSendOption.Name = "cmbHTTSendOption"
        Me.cmbHTTSendOption.Size = New System.Drawing.Size(454, 23)
        Me.cmbHTTSendOption.TabIndex = 3
        '
        'lblHHTSendOption
        '
        Me.lblHHTSendOption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHHTSendOption.Location = New System.Drawing.Point(6, 78)
        Me.lblHHTSendOption.Name = "lblHHTSendOption"
        Me.lblHHTSendOption.Size = New System.Drawing.Size(457, 15)
        Me.lblHHTSendOption.TabIndex = 2
        Me.lblHHTSendOption.Text = "Select default HHT send option"
        '
        'ckHandHeldMenu
        '
        Me.ckHandHeldMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckHandHeldMenu.AutoSize = True
        Me.ckHandHeldMenu.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckHandHeldMenu.Location = New System.Drawing.Point(6, 22)
        Me.ckHandHeldMenu.Name = "ckHandHeldMenu"
        Me.ckHandHeldMenu.Size = New System.Drawing.Size(158, 19)
        Me.ckHandHeldMenu.TabIndex = 0
        Me.ckHandHeldMenu.Text = "&This is a hand held menu"
        Me.ckHandHeldMenu.UseVisualStyleBackColor = True
        '
        'lblHandHeldMenu
        '
        Me.lblHandHeldMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHandHeldMenu.Location = New System.Drawing.Point(6, 44)
        Me.lblHandHeldMenu.Name = "lblHandHeldMenu"
        Me.lblHandHeldMenu.Size = New System.Drawing.Size(457, 25)
        Me.lblHandHeldMenu.TabIndex = 1
        Me.lblHandHeldMenu.Text = "Enable this option if this is a hand held menu."
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 305)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(475, 15)
        Me.lnkHelp.TabIndex = 3
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "More Information"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuEnterAdvancedProperties3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.grpHandHeldOptions)
        Me.Controls.Add(Me.grpClubAccountLookup)
        Me.Controls.Add(Me.grpSeatSelection)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuEnterAdvancedProperties3"
        Me.Size = New System.Drawing.Size(475, 320)
        Me.grpSeatSelection.ResumeLayout(False)
        Me.grpSeatSelection.PerformLayout()
        Me.grpClubAccountLookup.ResumeLayout(False)
        Me.grpClubAccountLookup.PerformLayout()
        Me.grpHandHeldOptions.ResumeLayout(False)
        Me.grpHandHeldOptions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpSeatSelection As System.Windows.Forms.GroupBox
    Friend WithEvents ckOverrideSeatSelection As System.Windows.Forms.CheckBox
    Friend WithEvents lblOverrideSeatSelection As System.Windows.Forms.Label
    Friend WithEvents grpClubAccountLookup As System.Windows.Forms.GroupBox
    Friend WithEvents ckClubAccountLookup As System.Windows.Forms.CheckBox
    Friend WithEvents lblClubAccountLookup As System.Windows.Forms.Label
    Friend WithEvents grpHandHeldOptions As System.Windows.Forms.GroupBox
    Friend WithEvents ckHandHeldMenu As System.Windows.Forms.CheckBox
    Friend WithEvents lblHandHeldMenu As System.Windows.Forms.Label
    Friend WithEvents lblHHTSendOption As System.Windows.Forms.Label
    Friend WithEvents cmbHTTSendOption As System.Windows.Forms.ComboBox
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel

End Class
