<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LanguagesSelectLanguage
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
        Me.flpLanguages = New System.Windows.Forms.FlowLayoutPanel
        Me.SuspendLayout()
        '
        'flpLanguages
        '
        Me.flpLanguages.AutoScroll = True
        Me.flpLanguages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpLanguages.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpLanguages.Location = New System.Drawing.Point(0, 0)
        Me.flpLanguages.Name = "flpLanguages"
        Me.flpLanguages.Size = New System.Drawing.Size(377, 275)
        Me.flpLanguages.TabIndex = 0
        Me.flpLanguages.WrapContents = False
        '
        'LanguagesSelectLanguage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.flpLanguages)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "LanguagesSelectLanguage"
        Me.Size = New System.Drawing.Size(377, 275)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents flpLanguages As System.Windows.Forms.FlowLayoutPanel
End Class
