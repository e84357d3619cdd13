<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemTagModifyAction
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
        Me.cmdManageItemTags = New TorreTo.Shell.CommandButton
        Me.cmdSortItemTags = New TorreTo.Shell.CommandButton
        Me.cmdAssignItemTags = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdManageItemTags
        '
        Me.cmdManageItemTags.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageItemTags.BackColor = System.Drawing.Color.White
        Me.cmdManageItemTags.ClickImage = Nothing
        Me.cmdManageItemTags.Description = "Create and change item tags and types "
        Me.cmdManageItemTags.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdManageItemTags.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageItemTags.Image = Nothing
        Me.cmdManageItemTags.Location = New System.Drawing.Point(3, 3)
        Me.cmdManageItemTags.Name = "cmdManageItemTags"
        Me.cmdManageItemTags.Size = New System.Drawing.Size(400, 64)
        Me.cmdManageItemTags.StretchToFit = True
        Me.cmdManageItemTags.TabIndex = 0
        Me.cmdManageItemTags.Text = "Manage Item Tags"
        '
        'cmdSortItemTags
        '
        Me.cmdSortItemTags.BackColor = System.Drawing.Color.White
        Me.cmdSortItemTags.ClickImage = Nothing
        Me.cmdSortItemTags.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSortItemTags.Description = "Sort item tags and types "
        Me.cmdSortItemTags.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdSortItemTags.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSortItemTags.Image = Nothing
        Me.cmdSortItemTags.Location = New System.Drawing.Point(3, 73)
        Me.cmdSortItemTags.Name = "cmdSortItemTags"
        Me.cmdSortItemTags.Size = New System.Drawing.Size(400, 64)
        Me.cmdSortItemTags.StretchToFit = True
        Me.cmdSortItemTags.TabIndex = 1
        Me.cmdSortItemTags.Text = "Sort Item Tags"
        '
        'cmdAssignItemTags
        '
        Me.cmdAssignItemTags.BackColor = System.Drawing.Color.White
        Me.cmdAssignItemTags.ClickImage = Nothing
        Me.cmdAssignItemTags.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAssignItemTags.Description = "Assign item tags to items"
        Me.cmdAssignItemTags.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdAssignItemTags.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAssignItemTags.Image = Nothing
        Me.cmdAssignItemTags.Location = New System.Drawing.Point(3, 143)
        Me.cmdAssignItemTags.Name = "cmdAssignItemTags"
        Me.cmdAssignItemTags.Size = New System.Drawing.Size(400, 64)
        Me.cmdAssignItemTags.StretchToFit = True
        Me.cmdAssignItemTags.TabIndex = 2
        Me.cmdAssignItemTags.Text = "Assign Item Tags"
        '
        'ItemTagModifyAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdAssignItemTags)
        Me.Controls.Add(Me.cmdSortItemTags)
        Me.Controls.Add(Me.cmdManageItemTags)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemTagModifyAction"
        Me.Size = New System.Drawing.Size(406, 215)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdManageItemTags As TorreTo.Shell.CommandButton
    Friend WithEvents cmdSortItemTags As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAssignItemTags As TorreTo.Shell.CommandButton

End Class
