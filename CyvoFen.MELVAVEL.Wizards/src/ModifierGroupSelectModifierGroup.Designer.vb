<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
    Partial Class ModifierGroupSelectModifierGroup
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
            Me.txtSearchWords = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.lblSearch = New System.Windows.Forms.Label()
            Me.dgvSearchResults = New System.Windows.Forms.DataGridView()
            Me.cmdAddModifierGroup = New TorreTo.Shell.CommandButton()
            Me.cmdRefreshList = New System.Windows.Forms.LinkLabel()
            CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'txtSearchWords
            '
            Me.txtSearchWords.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.txtSearchWords.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
            Me.txtSearchWords.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
            Me.txtSearchWords.Border.Class = "TextBoxBorder"
            Me.txtSearchWords.Location = New System.Drawing.Point(3, 18)
            Me.txtSearchWords.MaxLength = 254
            Me.txtSearchWords.Name = "txtSearchWords"
            Me.txtSearchWords.Size = New System.Drawing.Size(654, 23)
            Me.txtSearchWords.TabIndex = 1
            '
            'lblSearch
            '
            Me.lblSearch.Location = New System.Drawing.Point(0, 0)
            Me.lblSearch.Name = "lblSearch"
            Me.lblSearch.Size = New System.Drawing.Size(352, 15)
            Me.lblSearch.TabIndex = 0
            Me.lblSearch.Text = "Search by modifier group name, description, or modifiers"
            Me.lblSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'dgvSearchResults
            '
            Me.dgvSearchResults.AllowUserToAddRows = False
            Me.dgvSearchResults.AllowUserToDeleteRows = False
            Me.dgvSearchResults.AllowUserToResizeRows = False
            Me.dgvSearchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.dgvSearchResults.BackgroundColor = System.Drawing.Color.White
            Me.dgvSearchResults.BorderStyle = System.Windows.Forms.BorderStyle.None
            Me.dgvSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
            Me.dgvSearchResults.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
            Me.dgvSearchResults.Location = New System.Drawing.Point(3, 47)
            Me.dgvSearchResults.MultiSelect = False
            Me.dgvSearchResults.Name = "dgvSearchResults"
            Me.dgvSearchResults.ReadOnly = True
            Me.dgvSearchResults.RowHeadersVisible = False
            Me.dgvSearchResults.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
            Me.dgvSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.dgvSearchResults.Size = New System.Drawing.Size(727, 248)
            Me.dgvSearchResults.TabIndex = 3
            '
            'cmdAddModifierGroup
            '
            Me.cmdAddModifierGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.cmdAddModifierGroup.BackColor = System.Drawing.Color.White
            Me.cmdAddModifierGroup.ClickImage = Nothing
            Me.cmdAddModifierGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
            Me.cmdAddModifierGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
            Me.cmdAddModifierGroup.Image = Nothing
            Me.cmdAddModifierGroup.Location = New System.Drawing.Point(3, 301)
            Me.cmdAddModifierGroup.Name = "cmdAddModifierGroup"
            Me.cmdAddModifierGroup.Size = New System.Drawing.Size(727, 64)
            Me.cmdAddModifierGroup.StretchToFit = True
            Me.cmdAddModifierGroup.TabIndex = 4
            Me.cmdAddModifierGroup.Text = "Add a modifier group"
            '
            'cmdRefreshList
            '
            Me.cmdRefreshList.AutoSize = True
            Me.cmdRefreshList.Location = New System.Drawing.Point(663, 20)
            Me.cmdRefreshList.Name = "cmdRefreshList"
            Me.cmdRefreshList.Size = New System.Drawing.Size(67, 15)
            Me.cmdRefreshList.TabIndex = 5
            Me.cmdRefreshList.TabStop = True
            Me.cmdRefreshList.Text = "Refresh List"
            '
            'ModifierGroupSelectModifierGroup
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.Transparent
            Me.Controls.Add(Me.cmdRefreshList)
            Me.Controls.Add(Me.cmdAddModifierGroup)
            Me.Controls.Add(Me.dgvSearchResults)
            Me.Controls.Add(Me.txtSearchWords)
            Me.Controls.Add(Me.lblSearch)
            Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
            Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
            Me.Margin = New System.Windows.Forms.Padding(0)
            Me.Name = "ModifierGroupSelectModifierGroup"
            Me.Size = New System.Drawing.Size(733, 368)
            CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Friend WithEvents txtSearchWords As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents lblSearch As System.Windows.Forms.Label
        Friend WithEvents dgvSearchResults As System.Windows.Forms.DataGridView
        Friend WithEvents cmdAddModifierGroup As TorreTo.Shell.CommandButton
    Friend WithEvents cmdRefreshList As System.Windows.Forms.LinkLabel
End Class
