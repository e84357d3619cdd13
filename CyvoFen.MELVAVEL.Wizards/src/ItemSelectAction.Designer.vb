<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemSelectAction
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
        Me.cmdAddItem = New TorreTo.Shell.CommandButton
        Me.cmdEditItem = New TorreTo.Shell.CommandButton
        Me.cmdImportItems = New TorreTo.Shell.CommandButton
        Me.cmdViewItemReport = New TorreTo.Shell.CommandButton
        Me.cmdManageGlobalItemList = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdAddItem
        '
        Me.cmdAddItem.BackColor = System.Drawing.Color.White
        Me.cmdAddItem.ClickImage = Nothing
        Me.cmdAddItem.Description = "Create and set up a new item."
        Me.cmdAddItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddItem.Image = Nothing
        Me.cmdAddItem.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddItem.Name = "cmdAddItem"
        Me.cmdAddItem.Size = New System.Drawing.Size(400, 64)
        Me.cmdAddItem.StretchToFit = True
        Me.cmdAddItem.TabIndex = 0
        Me.cmdAddItem.Text = "Add an item"
        '
        'cmdEditItem
        '
        Me.cmdEditItem.BackColor = System.Drawing.Color.White
        Me.cmdEditItem.ClickImage = Nothing
        Me.cmdEditItem.Description = "Change the settings of an item."
        Me.cmdEditItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdEditItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdEditItem.Image = Nothing
        Me.cmdEditItem.Location = New System.Drawing.Point(3, 73)
        Me.cmdEditItem.Name = "cmdEditItem"
        Me.cmdEditItem.Size = New System.Drawing.Size(400, 64)
        Me.cmdEditItem.StretchToFit = True
        Me.cmdEditItem.TabIndex = 1
        Me.cmdEditItem.Text = "Manage an item"
        '
        'cmdImportItems
        '
        Me.cmdImportItems.BackColor = System.Drawing.Color.White
        Me.cmdImportItems.ClickImage = Nothing
        Me.cmdImportItems.Description = "Import items from POSitouch."
        Me.cmdImportItems.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdImportItems.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdImportItems.Image = Nothing
        Me.cmdImportItems.Location = New System.Drawing.Point(3, 143)
        Me.cmdImportItems.Name = "cmdImportItems"
        Me.cmdImportItems.Size = New System.Drawing.Size(400, 64)
        Me.cmdImportItems.StretchToFit = True
        Me.cmdImportItems.TabIndex = 2
        Me.cmdImportItems.Text = "Import items"
        '
        'cmdViewItemReport
        '
        Me.cmdViewItemReport.BackColor = System.Drawing.Color.White
        Me.cmdViewItemReport.ClickImage = Nothing
        Me.cmdViewItemReport.Description = "View a report of all items in the current concept."
        Me.cmdViewItemReport.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdViewItemReport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdViewItemReport.Image = Nothing
        Me.cmdViewItemReport.Location = New System.Drawing.Point(3, 213)
        Me.cmdViewItemReport.Name = "cmdViewItemReport"
        Me.cmdViewItemReport.Size = New System.Drawing.Size(400, 64)
        Me.cmdViewItemReport.StretchToFit = True
        Me.cmdViewItemReport.TabIndex = 3
        Me.cmdViewItemReport.Text = "Concept Item Report"
        '
        'cmdManageGlobalItemList
        '
        Me.cmdManageGlobalItemList.BackColor = System.Drawing.Color.White
        Me.cmdManageGlobalItemList.ClickImage = Nothing
        Me.cmdManageGlobalItemList.Description = "Add, and update items in the Global Item List."
        Me.cmdManageGlobalItemList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageGlobalItemList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageGlobalItemList.Image = Nothing
        Me.cmdManageGlobalItemList.Location = New System.Drawing.Point(3, 283)
        Me.cmdManageGlobalItemList.Name = "cmdManageGlobalItemList"
        Me.cmdManageGlobalItemList.Size = New System.Drawing.Size(400, 64)
        Me.cmdManageGlobalItemList.StretchToFit = True
        Me.cmdManageGlobalItemList.TabIndex = 4
        Me.cmdManageGlobalItemList.Text = "Manage Global Item List"
        '
        'ItemSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdManageGlobalItemList)
        Me.Controls.Add(Me.cmdViewItemReport)
        Me.Controls.Add(Me.cmdImportItems)
        Me.Controls.Add(Me.cmdEditItem)
        Me.Controls.Add(Me.cmdAddItem)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemSelectAction"
        Me.Size = New System.Drawing.Size(406, 370)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAddItem As TorreTo.Shell.CommandButton
    Friend WithEvents cmdEditItem As TorreTo.Shell.CommandButton
    Friend WithEvents cmdImportItems As TorreTo.Shell.CommandButton
    Friend WithEvents cmdViewItemReport As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageGlobalItemList As TorreTo.Shell.CommandButton

End Class
