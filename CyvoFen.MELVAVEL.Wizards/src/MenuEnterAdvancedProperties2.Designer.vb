<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class MenuEnterAdvancedProperties2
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

        Me.lblAdditionalCheckCopies = New System.Windows.Forms.Label
        Me.grpConditionalRouting = New System.Windows.Forms.GroupBox
        Me.ckConditionalRouting = New System.Windows.Forms.CheckBox
        Me.lblConditionalRoutingDescription = New System.Windows.Forms.Label
        Me.grpAdditionalCheckCopies = New System.Windows.Forms.GroupBox
        Me.txtReprintCopies = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txtAdditionalCheckCopies = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblReprintCopiesInformation = New System.Windows.Forms.Label
        Me.lblAdditionalCheckCopiesInformation = New System.Windows.Forms.Label
        Me.lblReprintCopies = New System.Windows.Forms.Label
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.grpConditionalRouting.SuspendLayout()
        Me.grpAdditionalCheckCopies.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblAdditionalCheckCopies
        '
        Me.lblAdditionalCheckCopies.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAdditionalCheckCopies.Location = New System.Drawing.Point(3, 19)
        Me.lblAdditionalCheckCopies.Name = "lblAdditionalCheckCopies"
        Me.lblAdditionalCheckCopies.Size = New System.Drawing.Size(463, 15)
        Me.lblAdditionalCheckCopies.TabIndex = 0
        Me.lblAdditionalCheckCopies.Text = "Additional check copies"
        '
        'grpConditionalRouting
        '
        Me.grpConditionalRouting.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpConditionalRouting.Controls.Add(Me.ckConditionalRouting)
        Me.grpConditionalRouting.Controls.Add(Me.lblConditionalRoutingDescription)
        Me.grpConditionalRouting.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpConditionalRouting.Location = New System.Drawing.Point(3, 237)
        Me.grpConditionalRouting.Name = "grpConditionalRouting"
        Me.grpConditionalRouting.Size = New System.Drawing.Size(472, 99)
        Me.grpConditionalRouting.TabIndex = 1
        Me.grpConditionalRouting.TabStop = False
        Me.grpConditionalRouting.Text = "Conditional routing"
        '
        'ckConditionalRouting
        '
        Me.ckConditionalRouting.AutoSize = True
        Me.ckConditionalRouting.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckConditionalRouting.Location = New System.Drawing.Point(6, 22)
        Me.ckConditionalRouting.Name = "ckConditionalRouting"
        Me.ckConditionalRouting.Size = New System.Drawing.Size(176, 19)
        Me.ckConditionalRouting.TabIndex = 0
        Me.ckConditionalRouting.Text = "&Override conditional routing"
        Me.ckConditionalRouting.UseVisualStyleBackColor = True
        '
        'lblConditionalRoutingDescription
        '
        Me.lblConditionalRoutingDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblConditionalRoutingDescription.Location = New System.Drawing.Point(6, 44)
        Me.lblConditionalRoutingDescription.Name = "lblConditionalRoutingDescription"
        Me.lblConditionalRoutingDescription.Size = New System.Drawing.Size(460, 50)
        Me.lblConditionalRoutingDescription.TabIndex = 1
        Me.lblConditionalRoutingDescription.Text = "If you enable this option, this menu will ignore any conditional routing settings" & _
            " in POSitouch."
        '
        'grpAdditionalCheckCopies
        '
        Me.grpAdditionalCheckCopies.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAdditionalCheckCopies.Controls.Add(Me.txtReprintCopies)
        Me.grpAdditionalCheckCopies.Controls.Add(Me.txtAdditionalCheckCopies)
        Me.grpAdditionalCheckCopies.Controls.Add(Me.lblReprintCopiesInformation)
        Me.grpAdditionalCheckCopies.Controls.Add(Me.lblAdditionalCheckCopiesInformation)
        Me.grpAdditionalCheckCopies.Controls.Add(Me.lblReprintCopies)
        Me.grpAdditionalCheckCopies.Controls.Add(Me.lblAdditionalCheckCopies)
        Me.grpAdditionalCheckCopies.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpAdditionalCheckCopies.Location = New System.Drawing.Point(3, 3)
        Me.grpAdditionalCheckCopies.Name = "grpAdditionalCheckCopies"
        Me.grpAdditionalCheckCopies.Size = New System.Drawing.Size(472, 228)
        Me.grpAdditionalCheckCopies.TabIndex = 0
        Me.grpAdditionalCheckCopies.TabStop = False
        Me.grpAdditionalCheckCopies.Text = "Additional check copies"
        '
        'txtReprintCopies
        '
        Me.txtReprintCopies.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtReprintCopies.Border.Class = "TextBoxBorder"
        Me.txtReprintCopies.Location = New System.Drawing.Point(6, 139)
        Me.txtReprintCopies.MaxLength = 2
        Me.txtReprintCopies.Name = "txtReprintCopies"
        Me.txtReprintCopies.Size = New System.Drawing.Size(460, 23)
        Me.txtReprintCopies.TabIndex = 4
        '
        'txtAdditionalCheckCopies
        '
        Me.txtAdditionalCheckCopies.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtAdditionalCheckCopies.Border.Class = "TextBoxBorder"
        Me.txtAdditionalCheckCopies.Location = New System.Drawing.Point(6, 37)
        Me.txtAdditionalCheckCopies.MaxLength = 2
        Me.txtAdditionalCheckCopies.Name = "txtAdditionalCheckCopies"
        Me.txtAdditionalCheckCopies.Size = New System.Drawing.Size(460, 23)
        Me.txtAdditionalCheckCopies.TabIndex = 1
        '
        'lblReprintCopiesInformation
        '
        Me.lblReprintCopiesInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReprintCopiesInformation.Location = New System.Drawing.Point(6, 175)
        Me.lblReprintCopiesInformation.Name = "lblReprintCopiesInformation"
        Me.lblReprintCopiesInformation.Size = New System.Drawing.Size(460, 50)
        Me.lblReprintCopiesInformation.TabIndex = 5
        Me.lblReprintCopiesInformation.Text = "You can set additional copies of a check to print upon payment. If you want addit" & _
            "ional copies when the check is paid, enter the amount here. You can enter up to " & _
            "99 copies."
        '
        'lblAdditionalCheckCopiesInformation
        '
        Me.lblAdditionalCheckCopiesInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAdditionalCheckCopiesInformation.Location = New System.Drawing.Point(6, 64)
        Me.lblAdditionalCheckCopiesInformation.Name = "lblAdditionalCheckCopiesInformation"
        Me.lblAdditionalCheckCopiesInformation.Size = New System.Drawing.Size(460, 50)
        Me.lblAdditionalCheckCopiesInformation.TabIndex = 2
        Me.lblAdditionalCheckCopiesInformation.Text = "You can set additional copies of a check to print based on the menu. If you want " & _
            "additional copies to print, set the number here.  You can enter up to 99 copies."
        '
        'lblReprintCopies
        '
        Me.lblReprintCopies.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReprintCopies.Location = New System.Drawing.Point(3, 121)
        Me.lblReprintCopies.Name = "lblReprintCopies"
        Me.lblReprintCopies.Size = New System.Drawing.Size(463, 15)
        Me.lblReprintCopies.TabIndex = 3
        Me.lblReprintCopies.Text = "Reprint copies after check is paid"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 339)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(472, 50)
        Me.lblErrorMessage.TabIndex = 2
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 390)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(475, 15)
        Me.lnkHelp.TabIndex = 3
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "More Information"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuEnterAdvancedProperties2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.grpAdditionalCheckCopies)
        Me.Controls.Add(Me.grpConditionalRouting)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuEnterAdvancedProperties2"
        Me.Size = New System.Drawing.Size(475, 405)
        Me.grpConditionalRouting.ResumeLayout(False)
        Me.grpConditionalRouting.PerformLayout()
        Me.grpAdditionalCheckCopies.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblAdditionalCheckCopies As System.Windows.Forms.Label
    Friend WithEvents grpConditionalRouting As System.Windows.Forms.GroupBox
    Friend WithEvents grpAdditionalCheckCopies As System.Windows.Forms.GroupBox
    Friend WithEvents lblReprintCopies As System.Windows.Forms.Label
    Friend WithEvents lblReprintCopiesInformation As System.Windows.Forms.Label
    Friend WithEvents lblAdditionalCheckCopiesInformation As System.Windows.Forms.Label
    Friend WithEvents txtReprintCopies As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtAdditionalCheckCopies As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ckConditionalRouting As System.Windows.Forms.CheckBox
    Friend WithEvents lblConditionalRoutingDescription As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
End Class
