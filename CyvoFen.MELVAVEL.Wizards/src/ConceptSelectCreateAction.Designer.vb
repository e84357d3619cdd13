Imports TorreTo.Shell

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConceptSelectCreateAction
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
        Me.cmdCopyExistingConcept = New TorreTo.Shell.CommandButton()
        Me.cmdCreateConceptFromScratch = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdCopyExistingConcept
        '
        Me.cmdCopyExistingConcept.BackColor = System.Drawing.Color.White
        Me.cmdCopyExistingConcept.ClickImage = Nothing
        Me.cmdCopyExistingConcept.Description = "Select an existing concept and create a copy. Make necessary changes to <br>the " & _
            "new concept and save it."
        Me.cmdCopyExistingConcept.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCopyExistingConcept.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCopyExistingConcept.Image = Nothing
        Me.cmdCopyExistingConcept.Location = New System.Drawing.Point(3, 74)
        Me.cmdCopyExistingConcept.Name = "cmdCopyExistingConcept"
        Me.cmdCopyExistingConcept.Size = New System.Drawing.Size(395, 64)
        Me.cmdCopyExistingConcept.StretchToFit = True
        Me.cmdCopyExistingConcept.TabIndex = 3
        Me.cmdCopyExistingConcept.Text = "Copy from an existing concept and let me modify it"
        '
        'cmdCreateConceptFromScratch
        '
        Me.cmdCreateConceptFromScratch.BackColor = System.Drawing.Color.White
        Me.cmdCreateConceptFromScratch.ClickImage = Nothing
        Me.cmdCreateConceptFromScratch.Description = "Name and describe the concept. Set up all concept's settings."
        Me.cmdCreateConceptFromScratch.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCreateConceptFromScratch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCreateConceptFromScratch.Image = Nothing
        Me.cmdCreateConceptFromScratch.Location = New System.Drawing.Point(3, 4)
        Me.cmdCreateConceptFromScratch.Name = "cmdCreateConceptFromScratch"
        Me.cmdCreateConceptFromScratch.Size = New System.Drawing.Size(395, 64)
        Me.cmdCreateConceptFromScratch.StretchToFit = True
        Me.cmdCreateConceptFromScratch.TabIndex = 2
        Me.cmdCreateConceptFromScratch.Text = "Create a blank concept, I want to build it from scratch"
        '
        'ConceptSelectCreateAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdCopyExistingConcept)
        Me.Controls.Add(Me.cmdCreateConceptFromScratch)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConceptSelectCreateAction"
        Me.Size = New System.Drawing.Size(401, 173)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCopyExistingConcept As TorreTo.Shell.CommandButton
    Friend WithEvents cmdCreateConceptFromScratch As TorreTo.Shell.CommandButton

End Class
