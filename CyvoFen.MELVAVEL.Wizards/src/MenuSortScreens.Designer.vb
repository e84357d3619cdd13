<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuSortScreens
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
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.lvScreens = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.clmnName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmnDescription = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LnkSort = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'btnDown
        '
        Me.btnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDown.Location = New System.Drawing.Point(379, 47)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(85, 23)
        Me.btnDown.TabIndex = 3
        Me.btnDown.Text = "Move Down"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUp.Location = New System.Drawing.Point(379, 18)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(85, 23)
        Me.btnUp.TabIndex = 2
        Me.btnUp.Text = "Move Up"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 331)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(467, 15)
        Me.lnkHelp.TabIndex = 4
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "What is the menu display order?"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lvScreens
        '
        Me.lvScreens.AllowDrop = True
        Me.lvScreens.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvScreens.AutoArrange = False
        Me.lvScreens.Border.Class = "ListViewBorder"
        Me.lvScreens.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmnName, Me.clmnDescription})
        Me.lvScreens.FullRowSelect = True
        Me.lvScreens.GridLines = True
        Me.lvScreens.Location = New System.Drawing.Point(0, 18)
        Me.lvScreens.MultiSelect = False
        Me.lvScreens.Name = "lvScreens"
        Me.lvScreens.Size = New System.Drawing.Size(370, 299)
        Me.lvScreens.TabIndex = 12
        Me.lvScreens.UseCompatibleStateImageBehavior = False
        Me.lvScreens.View = System.Windows.Forms.View.Details
        '
        'clmnName
        '
        Me.clmnName.Text = "Name"
        Me.clmnName.Width = 149
        '
        'clmnDescription
        '
        Me.clmnDescription.Text = "Description"
        Me.clmnDescription.Width = 424
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(467, 15)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Sort the screens by using the buttons on the right or drag and drop."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LnkSort
        '
        Me.LnkSort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LnkSort.AutoSize = True
        Me.LnkSort.Location = New System.Drawing.Point(375, 84)
        Me.LnkSort.Name = "LnkSort"
        Me.LnkSort.Size = New System.Drawing.Size(89, 15)
        Me.LnkSort.TabIndex = 15
        Me.LnkSort.TabStop = True
        Me.LnkSort.Text = "Sort Ascending"
        Me.LnkSort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuSortScreens
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.LnkSort)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lvScreens)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnUp)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuSortScreens"
        Me.Size = New System.Drawing.Size(467, 346)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents lvScreens As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents clmnName As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmnDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LnkSort As System.Windows.Forms.LinkLabel

End Class
