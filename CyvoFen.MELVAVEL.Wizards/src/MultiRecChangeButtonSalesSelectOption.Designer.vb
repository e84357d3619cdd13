<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class MultiRecChangeButtonSalesSelectOption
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
        Me.cmdTaxability = New TorreTo.Shell.CommandButton
        Me.cmdPrepRouting = New TorreTo.Shell.CommandButton
        Me.cmdPrepSequencing = New TorreTo.Shell.CommandButton
        Me.cmdPrepOptions = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdTaxability
        '
        Me.cmdTaxability.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTaxability.BackColor = System.Drawing.Color.White
        Me.cmdTaxability.ClickImage = Nothing
        Me.cmdTaxability.Description = "Modify the taxability"
        Me.cmdTaxability.Enabled = False
        Me.cmdTaxability.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdTaxability.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdTaxability.Image = Nothing
        Me.cmdTaxability.Location = New System.Drawing.Point(3, 3)
        Me.cmdTaxability.Name = "cmdTaxability"
        Me.cmdTaxability.Size = New System.Drawing.Size(497, 64)
        Me.cmdTaxability.StretchToFit = True
        Me.cmdTaxability.TabIndex = 1
        Me.cmdTaxability.Text = "Taxability Settings"
        '
        'cmdPrepRouting
        '
        Me.cmdPrepRouting.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrepRouting.BackColor = System.Drawing.Color.White
        Me.cmdPrepRouting.ClickImage = Nothing
        Me.cmdPrepRouting.Description = "Modify prep category"
        Me.cmdPrepRouting.Enabled = False
        Me.cmdPrepRouting.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdPrepRouting.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdPrepRouting.Image = Nothing
        Me.cmdPrepRouting.Location = New System.Drawing.Point(3, 73)
        Me.cmdPrepRouting.Name = "cmdPrepRouting"
        Me.cmdPrepRouting.Size = New System.Drawing.Size(497, 64)
        Me.cmdPrepRouting.StretchToFit = True
        Me.cmdPrepRouting.TabIndex = 0
        Me.cmdPrepRouting.Text = "Prep Routing"
        '
        'cmdPrepSequencing
        '
        Me.cmdPrepSequencing.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrepSequencing.BackColor = System.Drawing.Color.White
        Me.cmdPrepSequencing.ClickImage = Nothing
        Me.cmdPrepSequencing.Description = "Modify prep sequence"
        Me.cmdPrepSequencing.Enabled = False
        Me.cmdPrepSequencing.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdPrepSequencing.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdPrepSequencing.Image = Nothing
        Me.cmdPrepSequencing.Location = New System.Drawing.Point(3, 143)
        Me.cmdPrepSequencing.Name = "cmdPrepSequencing"
        Me.cmdPrepSequencing.Size = New System.Drawing.Size(497, 64)
        Me.cmdPrepSequencing.StretchToFit = True
        Me.cmdPrepSequencing.TabIndex = 3
        Me.cmdPrepSequencing.Text = "Prep Sequencing"
        '
        'cmdPrepOptions
        '
        Me.cmdPrepOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrepOptions.BackColor = System.Drawing.Color.White
        Me.cmdPrepOptions.ClickImage = Nothing
        Me.cmdPrepOptions.Description = "Modify prep options."
        Me.cmdPrepOptions.Enabled = False
        Me.cmdPrepOptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdPrepOptions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdPrepOptions.Image = Nothing
        Me.cmdPrepOptions.Location = New System.Drawing.Point(3, 213)
        Me.cmdPrepOptions.Name = "cmdPrepOptions"
        Me.cmdPrepOptions.Size = New System.Drawing.Size(497, 64)
        Me.cmdPrepOptions.StretchToFit = True
        Me.cmdPrepOptions.TabIndex = 4
        Me.cmdPrepOptions.Text = "Prep Options"
        '
        'MultiRecChangeButtonSalesSelectOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdPrepOptions)
        Me.Controls.Add(Me.cmdPrepSequencing)
        Me.Controls.Add(Me.cmdTaxability)
        Me.Controls.Add(Me.cmdPrepRouting)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MultiRecChangeButtonSalesSelectOption"
        Me.Size = New System.Drawing.Size(503, 283)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdTaxability As TorreTo.Shell.CommandButton
    Friend WithEvents cmdPrepRouting As TorreTo.Shell.CommandButton
    Friend WithEvents cmdPrepSequencing As TorreTo.Shell.CommandButton
    Friend WithEvents cmdPrepOptions As TorreTo.Shell.CommandButton

End Class
