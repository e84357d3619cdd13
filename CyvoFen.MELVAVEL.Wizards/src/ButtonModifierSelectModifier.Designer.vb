<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonModifierSelectModifier
    Inherits ModifierWizardPage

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
        Me.flpButtonModifier = New System.Windows.Forms.FlowLayoutPanel
        Me.lblButtonModifier = New System.Windows.Forms.Label
        Me.cmbButtonModifierType = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'flpButtonModifier
        '
        Me.flpButtonModifier.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpButtonModifier.AutoScroll = True
        Me.flpButtonModifier.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpButtonModifier.Location = New System.Drawing.Point(3, 48)
        Me.flpButtonModifier.Name = "flpButtonModifier"
        Me.flpButtonModifier.Size = New System.Drawing.Size(367, 225)
        Me.flpButtonModifier.TabIndex = 2
        Me.flpButtonModifier.WrapContents = False
        '
        'lblButtonModifier
        '
        Me.lblButtonModifier.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblButtonModifier.Location = New System.Drawing.Point(0, 0)
        Me.lblButtonModifier.Name = "lblButtonModifier"
        Me.lblButtonModifier.Size = New System.Drawing.Size(373, 15)
        Me.lblButtonModifier.TabIndex = 0
        Me.lblButtonModifier.Text = "Select a modifier type to filter the results"
        Me.lblButtonModifier.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbButtonModifierType
        '
        Me.cmbButtonModifierType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbButtonModifierType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbButtonModifierType.FormattingEnabled = True
        Me.cmbButtonModifierType.Location = New System.Drawing.Point(3, 18)
        Me.cmbButtonModifierType.Name = "cmbButtonModifierType"
        Me.cmbButtonModifierType.Size = New System.Drawing.Size(367, 23)
        Me.cmbButtonModifierType.TabIndex = 1
        '
        'ButtonModifierSelectModifier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbButtonModifierType)
        Me.Controls.Add(Me.lblButtonModifier)
        Me.Controls.Add(Me.flpButtonModifier)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonModifierSelectModifier"
        Me.Size = New System.Drawing.Size(373, 276)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents flpButtonModifier As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblButtonModifier As System.Windows.Forms.Label
    Friend WithEvents cmbButtonModifierType As System.Windows.Forms.ComboBox

End Class
