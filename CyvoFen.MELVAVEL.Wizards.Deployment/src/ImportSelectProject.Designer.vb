<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportSelectProject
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
        Me.cmbProjects = New System.Windows.Forms.ComboBox
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.lblProjectDescription = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmbProjects
        '
        Me.cmbProjects.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbProjects.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProjects.Location = New System.Drawing.Point(3, 3)
        Me.cmbProjects.Name = "cmbProjects"
        Me.cmbProjects.Size = New System.Drawing.Size(461, 23)
        Me.cmbProjects.TabIndex = 6
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 252)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(461, 50)
        Me.lblErrorMessage.TabIndex = 8
        Me.lblErrorMessage.Visible = False
        '
        'lblProjectDescription
        '
        Me.lblProjectDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProjectDescription.Location = New System.Drawing.Point(3, 29)
        Me.lblProjectDescription.Name = "lblProjectDescription"
        Me.lblProjectDescription.Size = New System.Drawing.Size(461, 80)
        Me.lblProjectDescription.TabIndex = 7
        '
        'ImportSelectProject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbProjects)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblProjectDescription)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ImportSelectProject"
        Me.Size = New System.Drawing.Size(467, 302)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbProjects As System.Windows.Forms.ComboBox
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblProjectDescription As System.Windows.Forms.Label

End Class
