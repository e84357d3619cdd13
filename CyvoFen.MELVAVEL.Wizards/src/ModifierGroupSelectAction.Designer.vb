<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModifierGroupSelectAction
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
        Me.linkHelp = New System.Windows.Forms.LinkLabel
        Me.cmdManage = New TorreTo.Shell.CommandButton
        Me.cmdAdd = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'linkHelp
        '
        Me.linkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkHelp.Location = New System.Drawing.Point(0, 166)
        Me.linkHelp.Name = "linkHelp"
        Me.linkHelp.Size = New System.Drawing.Size(386, 15)
        Me.linkHelp.TabIndex = 2
        Me.linkHelp.TabStop = True
        Me.linkHelp.Text = "What are modifier groups?"
        Me.linkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdManage
        '
        Me.cmdManage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManage.BackColor = System.Drawing.Color.White
        Me.cmdManage.ClickImage = Nothing
        Me.cmdManage.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManage.Image = Nothing
        Me.cmdManage.Location = New System.Drawing.Point(3, 73)
        Me.cmdManage.Name = "cmdManage"
        Me.cmdManage.Size = New System.Drawing.Size(380, 64)
        Me.cmdManage.StretchToFit = True
        Me.cmdManage.TabIndex = 1
        Me.cmdManage.Text = "Manage"
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.BackColor = System.Drawing.Color.White
        Me.cmdAdd.ClickImage = Nothing
        Me.cmdAdd.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAdd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAdd.Image = Nothing
        Me.cmdAdd.Location = New System.Drawing.Point(3, 3)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(380, 64)
        Me.cmdAdd.StretchToFit = True
        Me.cmdAdd.TabIndex = 0
        Me.cmdAdd.Text = "Add"
        '
        'ModifierGroupSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.linkHelp)
        Me.Controls.Add(Me.cmdManage)
        Me.Controls.Add(Me.cmdAdd)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ModifierGroupSelectAction"
        Me.Size = New System.Drawing.Size(386, 181)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents linkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdManage As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAdd As TorreTo.Shell.CommandButton

End Class
