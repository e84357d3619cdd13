<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportSelectAction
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
        Me.cmdStartImport = New TorreTo.Shell.CommandButton()
        Me.cmdCancelItemImport = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdStartImport
        '
        Me.cmdStartImport.BackColor = System.Drawing.Color.White
        Me.cmdStartImport.ClickImage = Nothing
        Me.cmdStartImport.Description = "Click here to read the import file and load all the items,<br>this will not save " & _
            "to the database."
        Me.cmdStartImport.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdStartImport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdStartImport.Image = Nothing
        Me.cmdStartImport.Location = New System.Drawing.Point(3, 3)
        Me.cmdStartImport.Name = "cmdStartImport"
        Me.cmdStartImport.Size = New System.Drawing.Size(379, 64)
        Me.cmdStartImport.StretchToFit = True
        Me.cmdStartImport.TabIndex = 0
        Me.cmdStartImport.Text = "Start Item Import"
        '
        'cmdCancelItemImport
        '
        Me.cmdCancelItemImport.BackColor = System.Drawing.Color.White
        Me.cmdCancelItemImport.ClickImage = Nothing
        Me.cmdCancelItemImport.Description = "Click here to cancel the Item Import"
        Me.cmdCancelItemImport.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCancelItemImport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCancelItemImport.Image = Nothing
        Me.cmdCancelItemImport.Location = New System.Drawing.Point(3, 73)
        Me.cmdCancelItemImport.Name = "cmdCancelItemImport"
        Me.cmdCancelItemImport.Size = New System.Drawing.Size(379, 64)
        Me.cmdCancelItemImport.StretchToFit = True
        Me.cmdCancelItemImport.TabIndex = 1
        Me.cmdCancelItemImport.Text = "Cancel Item Import"
        '
        'ImportStartImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdCancelItemImport)
        Me.Controls.Add(Me.cmdStartImport)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ImportStartImport"
        Me.Size = New System.Drawing.Size(385, 145)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdStartImport As TorreTo.Shell.CommandButton
    Friend WithEvents cmdCancelItemImport As TorreTo.Shell.CommandButton

End Class
