<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ConceptEnterInventoryBreakpoint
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
        Me.lblInventoryBreakpoint = New System.Windows.Forms.Label()
        Me.txtInventoryBreakpoint = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lnkHelpText = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'lblInventoryBreakpoint
        '
        Me.lblInventoryBreakpoint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInventoryBreakpoint.Location = New System.Drawing.Point(3, 0)
        Me.lblInventoryBreakpoint.Name = "lblInventoryBreakpoint"
        Me.lblInventoryBreakpoint.Size = New System.Drawing.Size(380, 15)
        Me.lblInventoryBreakpoint.TabIndex = 0
        Me.lblInventoryBreakpoint.Text = "Inventory breakpoint"
        '
        'txtInventoryBreakpoint
        '
        Me.txtInventoryBreakpoint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInventoryBreakpoint.Border.Class = "TextBoxBorder"
        Me.txtInventoryBreakpoint.MaxLength = 9
        Me.txtInventoryBreakpoint.Location = New System.Drawing.Point(3, 18)
        Me.txtInventoryBreakpoint.Name = "txtInventoryBreakpoint"
        Me.txtInventoryBreakpoint.Size = New System.Drawing.Size(380, 23)
        Me.txtInventoryBreakpoint.TabIndex = 1
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(3, 50)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(380, 50)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Item numbers below the breakpoint are inventory items; numbers from the breakpoint on are not."
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Visible = False
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 110)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(380, 50)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        '
        'lnkHelpText
        '
        Me.lnkHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpText.TabStop = True
        Me.lnkHelpText.Name = "lnkHelpText"
        Me.lnkHelpText.Size = New System.Drawing.Size(380, 15)
        Me.lnkHelpText.TabIndex = 4
        Me.lnkHelpText.Text = "What is an inventory breakpoint?"
        '
        'ConceptEnterInventoryBreakpoint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelpText)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtInventoryBreakpoint)
        Me.Controls.Add(Me.lblInventoryBreakpoint)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Size = New System.Drawing.Size(386, 200)
        Me.Name = "ConceptEnterInventoryBreakpoint"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblInventoryBreakpoint As System.Windows.Forms.Label
    Friend WithEvents txtInventoryBreakpoint As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lnkHelpText As System.Windows.Forms.LinkLabel

End Class
