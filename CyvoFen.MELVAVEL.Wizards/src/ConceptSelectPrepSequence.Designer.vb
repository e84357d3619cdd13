<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ConceptSelectPrepSequence
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'Wizard overrides dispose to clean up the component list.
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

    'Required by the Wizard Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Wizard Designer
    ' It can be modified using the Wizard Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdYesPrepSequences = New TorreTo.Shell.CommandButton
        Me.cmdNoPrepSequences = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdYesPrepSequences
        '
        Me.cmdYesPrepSequences.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdYesPrepSequences.BackColor = System.Drawing.Color.White
        Me.cmdYesPrepSequences.ClickImage = Nothing
        Me.cmdYesPrepSequences.Description = "POSitouch uses prep sequences to sort the order in which  items are displayed on " & _
            "a prep ticket.<br>Select this option to add your prep sequences."
        Me.cmdYesPrepSequences.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdYesPrepSequences.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdYesPrepSequences.Image = Nothing
        Me.cmdYesPrepSequences.Location = New System.Drawing.Point(3, 3)
        Me.cmdYesPrepSequences.Name = "cmdYesPrepSequences"
        Me.cmdYesPrepSequences.Size = New System.Drawing.Size(509, 64)
        Me.cmdYesPrepSequences.StretchToFit = True
        Me.cmdYesPrepSequences.TabIndex = 0
        Me.cmdYesPrepSequences.Text = "Yes, I want to use prep sequences"
        '
        'cmdNoPrepSequences
        '
        Me.cmdNoPrepSequences.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNoPrepSequences.BackColor = System.Drawing.Color.White
        Me.cmdNoPrepSequences.ClickImage = Nothing
        Me.cmdNoPrepSequences.Description = "I do not want to add prep sequences."
        Me.cmdNoPrepSequences.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdNoPrepSequences.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdNoPrepSequences.Image = Nothing
        Me.cmdNoPrepSequences.Location = New System.Drawing.Point(3, 73)
        Me.cmdNoPrepSequences.Name = "cmdNoPrepSequences"
        Me.cmdNoPrepSequences.Size = New System.Drawing.Size(509, 64)
        Me.cmdNoPrepSequences.StretchToFit = True
        Me.cmdNoPrepSequences.TabIndex = 1
        Me.cmdNoPrepSequences.Text = "No, I do not want to use prep sequences"
        '
        'ConceptSelectPrepSequence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdYesPrepSequences)
        Me.Controls.Add(Me.cmdNoPrepSequences)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConceptSelectPrepSequence"
        Me.Size = New System.Drawing.Size(515, 238)
        Me.ResumeLayout(False)

    End Sub

    ' Wizard requires the wizard designer
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub
	Friend WithEvents cmdYesPrepSequences As TorreTo.Shell.CommandButton
	Friend WithEvents cmdNoPrepSequences As TorreTo.Shell.CommandButton

End Class
