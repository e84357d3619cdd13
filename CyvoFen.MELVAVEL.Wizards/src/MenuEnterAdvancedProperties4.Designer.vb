<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuEnterAdvancedProperties4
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
        Me.grpPartyCompare = New System.Windows.Forms.GroupBox
        Me.ckOverridePartyCompare = New System.Windows.Forms.CheckBox
        Me.lblPartyCompare = New System.Windows.Forms.Label
        Me.grpAutoCombo = New System.Windows.Forms.GroupBox
        Me.ckAutoCombo = New System.Windows.Forms.CheckBox
        Me.lblAutoCombo = New System.Windows.Forms.Label
        Me.grpModifyFunction = New System.Windows.Forms.GroupBox
        Me.ckOverrideModifyFunction = New System.Windows.Forms.CheckBox
        Me.lblOverrideModifyFunction = New System.Windows.Forms.Label
        Me.grpTents = New System.Windows.Forms.GroupBox
        Me.ckOverrideTents = New System.Windows.Forms.CheckBox
        Me.lblTents = New System.Windows.Forms.Label
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.grpPartyCompare.SuspendLayout()
        Me.grpAutoCombo.SuspendLayout()
        Me.grpModifyFunction.SuspendLayout()
        Me.grpTents.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpPartyCompare
        '
        Me.grpPartyCompare.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPartyCompare.Controls.Add(Me.ckOverridePartyCompare)
        Me.grpPartyCompare.Controls.Add(Me.lblPartyCompare)
        Me.grpPartyCompare.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpPartyCompare.Location = New System.Drawing.Point(3, 162)
        Me.grpPartyCompare.Name = "grpPartyCompare"
        Me.grpPartyCompare.Size = New System.Drawing.Size(466, 87)
        Me.grpPartyCompare.TabIndex = 2
        Me.grpPartyCompare.TabStop = False
        Me.grpPartyCompare.Text = "Compare to number in party"
        '
        'ckOverridePartyCompare
        '
        Me.ckOverridePartyCompare.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckOverridePartyCompare.AutoSize = True
        Me.ckOverridePartyCompare.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckOverridePartyCompare.Location = New System.Drawing.Point(6, 22)
        Me.ckOverridePartyCompare.Name = "ckOverridePartyCompare"
        Me.ckOverridePartyCompare.Size = New System.Drawing.Size(283, 19)
        Me.ckOverridePartyCompare.TabIndex = 0
        Me.ckOverridePartyCompare.Text = "Override the &compare to number in party feature"
        Me.ckOverridePartyCompare.UseVisualStyleBackColor = True
        '
        'lblPartyCompare
        '
        Me.lblPartyCompare.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPartyCompare.Location = New System.Drawing.Point(6, 44)
        Me.lblPartyCompare.Name = "lblPartyCompare"
        Me.lblPartyCompare.Size = New System.Drawing.Size(454, 40)
        Me.lblPartyCompare.TabIndex = 1
        Me.lblPartyCompare.Text = "Enable this option if you do not want this menu to use the compare to number in p" & _
            "arty feature found in POSitouch prep sequencing.  "
        '
        'grpAutoCombo
        '
        Me.grpAutoCombo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAutoCombo.Controls.Add(Me.ckAutoCombo)
        Me.grpAutoCombo.Controls.Add(Me.lblAutoCombo)
        Me.grpAutoCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpAutoCombo.Location = New System.Drawing.Point(3, 83)
        Me.grpAutoCombo.Name = "grpAutoCombo"
        Me.grpAutoCombo.Size = New System.Drawing.Size(466, 73)
        Me.grpAutoCombo.TabIndex = 1
        Me.grpAutoCombo.TabStop = False
        Me.grpAutoCombo.Text = "Auto combo"
        '
        'ckAutoCombo
        '
        Me.ckAutoCombo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckAutoCombo.AutoSize = True
        Me.ckAutoCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckAutoCombo.Location = New System.Drawing.Point(6, 22)
        Me.ckAutoCombo.Name = "ckAutoCombo"
        Me.ckAutoCombo.Size = New System.Drawing.Size(178, 19)
        Me.ckAutoCombo.TabIndex = 0
        Me.ckAutoCombo.Text = "Override  &auto combo detect"
        Me.ckAutoCombo.UseVisualStyleBackColor = True
        '
        'lblAutoCombo
        '
        Me.lblAutoCombo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAutoCombo.Location = New System.Drawing.Point(6, 44)
        Me.lblAutoCombo.Name = "lblAutoCombo"
        Me.lblAutoCombo.Size = New System.Drawing.Size(454, 25)
        Me.lblAutoCombo.TabIndex = 1
        Me.lblAutoCombo.Text = "If you enable this option, this menu will not use the auto combo detect feature. " & _
            ""
        '
        'grpModifyFunction
        '
        Me.grpModifyFunction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpModifyFunction.Controls.Add(Me.ckOverrideModifyFunction)
        Me.grpModifyFunction.Controls.Add(Me.lblOverrideModifyFunction)
        Me.grpModifyFunction.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpModifyFunction.Location = New System.Drawing.Point(3, 3)
        Me.grpModifyFunction.Name = "grpModifyFunction"
        Me.grpModifyFunction.Size = New System.Drawing.Size(466, 74)
        Me.grpModifyFunction.TabIndex = 0
        Me.grpModifyFunction.TabStop = False
        Me.grpModifyFunction.Text = "Modify function"
        '
        'ckOverrideModifyFunction
        '
        Me.ckOverrideModifyFunction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckOverrideModifyFunction.AutoSize = True
        Me.ckOverrideModifyFunction.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckOverrideModifyFunction.Location = New System.Drawing.Point(6, 22)
        Me.ckOverrideModifyFunction.Name = "ckOverrideModifyFunction"
        Me.ckOverrideModifyFunction.Size = New System.Drawing.Size(180, 19)
        Me.ckOverrideModifyFunction.TabIndex = 0
        Me.ckOverrideModifyFunction.Text = "Override the &modify function"
        Me.ckOverrideModifyFunction.UseVisualStyleBackColor = True
        '
        'lblOverrideModifyFunction
        '
        Me.lblOverrideModifyFunction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOverrideModifyFunction.Location = New System.Drawing.Point(6, 44)
        Me.lblOverrideModifyFunction.Name = "lblOverrideModifyFunction"
        Me.lblOverrideModifyFunction.Size = New System.Drawing.Size(454, 25)
        Me.lblOverrideModifyFunction.TabIndex = 1
        Me.lblOverrideModifyFunction.Text = "If you enable this option, this menu will not hide menu modifiers behind the modi" & _
            "fy button."
        '
        'grpTents
        '
        Me.grpTents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTents.Controls.Add(Me.ckOverrideTents)
        Me.grpTents.Controls.Add(Me.lblTents)
        Me.grpTents.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpTents.Location = New System.Drawing.Point(3, 255)
        Me.grpTents.Name = "grpTents"
        Me.grpTents.Size = New System.Drawing.Size(466, 74)
        Me.grpTents.TabIndex = 3
        Me.grpTents.TabStop = False
        Me.grpTents.Text = "Tents"
        '
        'ckOverrideTents
        '
        Me.ckOverrideTents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckOverrideTents.AutoSize = True
        Me.ckOverrideTents.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckOverrideTents.Location = New System.Drawing.Point(6, 22)
        Me.ckOverrideTents.Name = "ckOverrideTents"
        Me.ckOverrideTents.Size = New System.Drawing.Size(155, 19)
        Me.ckOverrideTents.TabIndex = 0
        Me.ckOverrideTents.Text = "Override the &tent feature"
        Me.ckOverrideTents.UseVisualStyleBackColor = True
        '
        'lblTents
        '
        Me.lblTents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTents.Location = New System.Drawing.Point(6, 44)
        Me.lblTents.Name = "lblTents"
        Me.lblTents.Size = New System.Drawing.Size(454, 25)
        Me.lblTents.TabIndex = 1
        Me.lblTents.Text = "Enable this option if you do not want this menu to use the POSitouch tent feature" & _
            ". "
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 337)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(475, 15)
        Me.lnkHelp.TabIndex = 4
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "More Information"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuEnterAdvancedProperties4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.grpTents)
        Me.Controls.Add(Me.grpPartyCompare)
        Me.Controls.Add(Me.grpAutoCombo)
        Me.Controls.Add(Me.grpModifyFunction)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuEnterAdvancedProperties4"
        Me.Size = New System.Drawing.Size(475, 352)
        Me.grpPartyCompare.ResumeLayout(False)
        Me.grpPartyCompare.PerformLayout()
        Me.grpAutoCombo.ResumeLayout(False)
        Me.grpAutoCombo.PerformLayout()
        Me.grpModifyFunction.ResumeLayout(False)
        Me.grpModifyFunction.PerformLayout()
        Me.grpTents.ResumeLayout(False)
        Me.grpTents.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpPartyCompare As System.Windows.Forms.GroupBox
    Friend WithEvents ckOverridePartyCompare As System.Windows.Forms.CheckBox
    Friend WithEvents lblPartyCompare As System.Windows.Forms.Label
    Friend WithEvents grpAutoCombo As System.Windows.Forms.GroupBox
    Friend WithEvents ckAutoCombo As System.Windows.Forms.CheckBox
    Friend WithEvents lblAutoCombo As System.Windows.Forms.Label
    Friend WithEvents grpModifyFunction As System.Windows.Forms.GroupBox
    Friend WithEvents ckOverrideModifyFunction As System.Windows.Forms.CheckBox
    Friend WithEvents lblOverrideModifyFunction As System.Windows.Forms.Label
    Friend WithEvents grpTents As System.Windows.Forms.GroupBox
    Friend WithEvents ckOverrideTents As System.Windows.Forms.CheckBox
    Friend WithEvents lblTents As System.Windows.Forms.Label
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel

End Class
