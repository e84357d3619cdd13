<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemTagSort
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
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.lvItemTags = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.clmnName = New System.Windows.Forms.ColumnHeader()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LnkSort = New System.Windows.Forms.LinkLabel()
        Me.cmbItemTagType = New System.Windows.Forms.ComboBox()
        Me.lblItemTagType = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnDown
        '
        Me.btnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDown.Location = New System.Drawing.Point(379, 115)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(85, 23)
        Me.btnDown.TabIndex = 3
        Me.btnDown.Text = "Move Down"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUp.Location = New System.Drawing.Point(379, 86)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(85, 23)
        Me.btnUp.TabIndex = 2
        Me.btnUp.Text = "Move Up"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'lvItemTags
        '
        Me.lvItemTags.AllowDrop = True
        Me.lvItemTags.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvItemTags.AutoArrange = False
        Me.lvItemTags.Border.Class = "ListViewBorder"
        Me.lvItemTags.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmnName})
        Me.lvItemTags.FullRowSelect = True
        Me.lvItemTags.GridLines = True
        Me.lvItemTags.Location = New System.Drawing.Point(0, 84)
        Me.lvItemTags.MultiSelect = False
        Me.lvItemTags.Name = "lvItemTags"
        Me.lvItemTags.Size = New System.Drawing.Size(370, 233)
        Me.lvItemTags.TabIndex = 12
        Me.lvItemTags.UseCompatibleStateImageBehavior = False
        Me.lvItemTags.View = System.Windows.Forms.View.Details
        '
        'clmnName
        '
        Me.clmnName.Text = "Name"
        Me.clmnName.Width = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(467, 15)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Sort the item tags by using the buttons on the right or drag and drop."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LnkSort
        '
        Me.LnkSort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LnkSort.AutoSize = True
        Me.LnkSort.Location = New System.Drawing.Point(375, 152)
        Me.LnkSort.Name = "LnkSort"
        Me.LnkSort.Size = New System.Drawing.Size(89, 15)
        Me.LnkSort.TabIndex = 15
        Me.LnkSort.TabStop = True
        Me.LnkSort.Text = "Sort Ascending"
        Me.LnkSort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbItemTagType
        '
        Me.cmbItemTagType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbItemTagType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItemTagType.FormattingEnabled = True
        Me.cmbItemTagType.Location = New System.Drawing.Point(3, 18)
        Me.cmbItemTagType.Name = "cmbItemTagType"
        Me.cmbItemTagType.Size = New System.Drawing.Size(461, 23)
        Me.cmbItemTagType.TabIndex = 17
        '
        'lblItemTagType
        '
        Me.lblItemTagType.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblItemTagType.Location = New System.Drawing.Point(0, 0)
        Me.lblItemTagType.Name = "lblItemTagType"
        Me.lblItemTagType.Size = New System.Drawing.Size(467, 15)
        Me.lblItemTagType.TabIndex = 16
        Me.lblItemTagType.Text = "Select an item tag type"
        Me.lblItemTagType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ItemTagSort
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbItemTagType)
        Me.Controls.Add(Me.lblItemTagType)
        Me.Controls.Add(Me.LnkSort)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lvItemTags)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnUp)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemTagSort"
        Me.Size = New System.Drawing.Size(467, 346)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents lvItemTags As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents clmnName As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LnkSort As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbItemTagType As System.Windows.Forms.ComboBox
    Friend WithEvents lblItemTagType As System.Windows.Forms.Label
End Class
