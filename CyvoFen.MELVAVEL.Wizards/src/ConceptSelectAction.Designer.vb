<System.ComponentModel.ToolboxItem(False)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConceptSelectAction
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConceptSelectAction))
        Me.cmdAddNewConcept = New TorreTo.Shell.CommandButton
        Me.cmdManageExistingConcept = New TorreTo.Shell.CommandButton
        Me.linkWhatIsAConcept = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'cmdAddNewConcept
        '
        Me.cmdAddNewConcept.BackColor = System.Drawing.Color.White
        Me.cmdAddNewConcept.ClickImage = Nothing
        Me.cmdAddNewConcept.Description = resources.GetString("cmdAddNewConcept.Description")
        Me.cmdAddNewConcept.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.cmdAddNewConcept.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddNewConcept.Image = Nothing
        Me.cmdAddNewConcept.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddNewConcept.Name = "cmdAddNewConcept"
        Me.cmdAddNewConcept.Size = New System.Drawing.Size(444, 64)
        Me.cmdAddNewConcept.StretchToFit = True
        Me.cmdAddNewConcept.TabIndex = 0
        Me.cmdAddNewConcept.Text = "Add a restaurant concept"
        '
        'cmdManageExistingConcept
        '
        Me.cmdManageExistingConcept.BackColor = System.Drawing.Color.White
        Me.cmdManageExistingConcept.ClickImage = Nothing
        Me.cmdManageExistingConcept.Description = resources.GetString("cmdManageExistingConcept.Description")
        Me.cmdManageExistingConcept.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.cmdManageExistingConcept.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageExistingConcept.Image = Nothing
        Me.cmdManageExistingConcept.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageExistingConcept.Name = "cmdManageExistingConcept"
        Me.cmdManageExistingConcept.Size = New System.Drawing.Size(444, 64)
        Me.cmdManageExistingConcept.StretchToFit = True
        Me.cmdManageExistingConcept.TabIndex = 1
        Me.cmdManageExistingConcept.Text = "Manage a restaurant concept"
        '
        'linkWhatIsAConcept
        '
        Me.linkWhatIsAConcept.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatIsAConcept.Location = New System.Drawing.Point(0, 154)
        Me.linkWhatIsAConcept.Name = "linkWhatIsAConcept"
        Me.linkWhatIsAConcept.Size = New System.Drawing.Size(450, 15)
        Me.linkWhatIsAConcept.TabIndex = 2
        Me.linkWhatIsAConcept.TabStop = True
        Me.linkWhatIsAConcept.Text = "What is a concept?"
        Me.linkWhatIsAConcept.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ConceptSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.linkWhatIsAConcept)
        Me.Controls.Add(Me.cmdManageExistingConcept)
        Me.Controls.Add(Me.cmdAddNewConcept)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConceptSelectAction"
        Me.Size = New System.Drawing.Size(450, 169)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAddNewConcept As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageExistingConcept As TorreTo.Shell.CommandButton
    Friend WithEvents linkWhatIsAConcept As System.Windows.Forms.LinkLabel

End Class
