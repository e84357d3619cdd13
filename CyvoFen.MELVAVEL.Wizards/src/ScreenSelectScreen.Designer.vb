Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports DevComponents.DotNetBar.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> Partial Class ScreenSelectScreen
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    ''' <remarks></remarks>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <remarks></remarks>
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkAdvancedSearch = New System.Windows.Forms.LinkLabel()
        Me.lblHeaderText = New System.Windows.Forms.Label()
        Me.cmdAddScreen = New TorreTo.Shell.CommandButton()
        Me.txtSearchWords = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.dgvSearchResults = New System.Windows.Forms.DataGridView()
        CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lnkAdvancedSearch
        '
        Me.lnkAdvancedSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkAdvancedSearch.Location = New System.Drawing.Point(632, 20)
        Me.lnkAdvancedSearch.Name = "lnkAdvancedSearch"
        Me.lnkAdvancedSearch.Size = New System.Drawing.Size(98, 23)
        Me.lnkAdvancedSearch.TabIndex = 2
        Me.lnkAdvancedSearch.TabStop = True
        Me.lnkAdvancedSearch.Text = "Advanced Search"
        Me.lnkAdvancedSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHeaderText
        '
        Me.lblHeaderText.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeaderText.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderText.Name = "lblHeaderText"
        Me.lblHeaderText.Size = New System.Drawing.Size(733, 15)
        Me.lblHeaderText.TabIndex = 0
        Me.lblHeaderText.Text = "Search"
        Me.lblHeaderText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAddScreen
        '
        Me.cmdAddScreen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAddScreen.BackColor = System.Drawing.Color.White
        Me.cmdAddScreen.ClickImage = Nothing
        Me.cmdAddScreen.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddScreen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddScreen.Image = Nothing
        Me.cmdAddScreen.Location = New System.Drawing.Point(3, 303)
        Me.cmdAddScreen.Name = "cmdAddScreen"
        Me.cmdAddScreen.Size = New System.Drawing.Size(727, 64)
        Me.cmdAddScreen.StretchToFit = True
        Me.cmdAddScreen.TabIndex = 3
        Me.cmdAddScreen.Text = "Add a screen"
        '
        'txtSearchWords
        '
        Me.txtSearchWords.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtSearchWords.Border.Class = "TextBoxBorder"
        Me.txtSearchWords.Location = New System.Drawing.Point(3, 20)
        Me.txtSearchWords.MaxLength = 254
        Me.txtSearchWords.Name = "txtSearchWords"
        Me.txtSearchWords.Size = New System.Drawing.Size(623, 23)
        Me.txtSearchWords.TabIndex = 1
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
        Me.dgvSearchResults.Location = New System.Drawing.Point(3, 49)
        Me.dgvSearchResults.MultiSelect = False
        Me.dgvSearchResults.Name = "dgvSearchResults"
        Me.dgvSearchResults.ReadOnly = True
        Me.dgvSearchResults.RowHeadersVisible = False
        Me.dgvSearchResults.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchResults.Size = New System.Drawing.Size(727, 248)
        Me.dgvSearchResults.TabIndex = 2
        '
        'ScreenSelectScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkAdvancedSearch)
        Me.Controls.Add(Me.lblHeaderText)
        Me.Controls.Add(Me.cmdAddScreen)
        Me.Controls.Add(Me.txtSearchWords)
        Me.Controls.Add(Me.dgvSearchResults)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ScreenSelectScreen"
        Me.Size = New System.Drawing.Size(733, 368)
        CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkAdvancedSearch As System.Windows.Forms.LinkLabel
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label
    Friend WithEvents cmdAddScreen As TorreTo.Shell.CommandButton
    Friend WithEvents txtSearchWords As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents dgvSearchResults As System.Windows.Forms.DataGridView

End Class
