<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), _
 System.ComponentModel.ToolboxItem(False)> _
Partial Class ConceptSelectPreCategory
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
        Me.cmdYesPrepCategories = New TorreTo.Shell.CommandButton()
        Me.cmdNoPrepCategories = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdYesPrepCategories
        '
        Me.cmdYesPrepCategories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdYesPrepCategories.BackColor = System.Drawing.Color.White
        Me.cmdYesPrepCategories.ClickImage = Nothing
        Me.cmdYesPrepCategories.Description = "POSitouch uses prep categories to group menu items that route  to a similar prep p" & _
            "rinter. <br>Select this option to add your prep categories."
        Me.cmdYesPrepCategories.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdYesPrepCategories.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdYesPrepCategories.Image = Nothing
        Me.cmdYesPrepCategories.Location = New System.Drawing.Point(3, 3)
        Me.cmdYesPrepCategories.Name = "cmdYesPrepCategories"
        Me.cmdYesPrepCategories.Size = New System.Drawing.Size(509, 64)
        Me.cmdYesPrepCategories.StretchToFit = True
        Me.cmdYesPrepCategories.TabIndex = 0
        Me.cmdYesPrepCategories.Text = "Yes, I want to use prep categories "
        '
        'cmdNoPrepCategories
        '
        Me.cmdNoPrepCategories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNoPrepCategories.BackColor = System.Drawing.Color.White
        Me.cmdNoPrepCategories.ClickImage = Nothing
        Me.cmdNoPrepCategories.Description = "I do not want to add prep categories."
        Me.cmdNoPrepCategories.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdNoPrepCategories.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdNoPrepCategories.Image = Nothing
        Me.cmdNoPrepCategories.Location = New System.Drawing.Point(3, 73)
        Me.cmdNoPrepCategories.Name = "cmdNoPrepCategories"
        Me.cmdNoPrepCategories.Size = New System.Drawing.Size(509, 64)
        Me.cmdNoPrepCategories.StretchToFit = True
        Me.cmdNoPrepCategories.TabIndex = 1
        Me.cmdNoPrepCategories.Text = "No, I do not want to use prep categories"
        '
        'ConceptSelectPreCategory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdYesPrepCategories)
        Me.Controls.Add(Me.cmdNoPrepCategories)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConceptSelectPreCategory"
        Me.Size = New System.Drawing.Size(515, 238)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdYesPrepCategories As TorreTo.Shell.CommandButton
    Friend WithEvents cmdNoPrepCategories As TorreTo.Shell.CommandButton

End Class
