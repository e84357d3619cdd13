<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class PriceTierSelectPriceTierGroup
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
        Me.flpPriceTier = New System.Windows.Forms.FlowLayoutPanel
        Me.SuspendLayout()
        '
        'flpPriceTier
        '
        Me.flpPriceTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.flpPriceTier.AutoScroll = True
        Me.flpPriceTier.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpPriceTier.Location = New System.Drawing.Point(0, 0)
        Me.flpPriceTier.Name = "flpPriceTier"
        Me.flpPriceTier.Size = New System.Drawing.Size(348, 275)
        Me.flpPriceTier.TabIndex = 1
        Me.flpPriceTier.WrapContents = False
        '
        'PriceTierSelectPriceTierGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.flpPriceTier)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PriceTierSelectPriceTierGroup"
        Me.Size = New System.Drawing.Size(348, 275)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents flpPriceTier As System.Windows.Forms.FlowLayoutPanel

End Class
