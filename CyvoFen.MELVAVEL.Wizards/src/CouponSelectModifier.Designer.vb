<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class CouponSelectModifier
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
        Me.ckShowSelectedButtons = New System.Windows.Forms.CheckBox()
        Me.cmdChangeSettings = New TorreTo.Shell.CommandButton()
        Me.lblQualifierGroup = New System.Windows.Forms.Label()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.txtSearchWords = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.dgvButtons = New System.Windows.Forms.DataGridView()
        Me.cmbQualifierGroup = New System.Windows.Forms.ComboBox()
        CType(Me.dgvButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ckShowSelectedButtons
        '
        Me.ckShowSelectedButtons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckShowSelectedButtons.Location = New System.Drawing.Point(3, 276)
        Me.ckShowSelectedButtons.Name = "ckShowSelectedButtons"
        Me.ckShowSelectedButtons.Size = New System.Drawing.Size(721, 19)
        Me.ckShowSelectedButtons.TabIndex = 5
        Me.ckShowSelectedButtons.Text = "Only show selected buttons"
        Me.ckShowSelectedButtons.UseVisualStyleBackColor = True
        '
        'cmdChangeSettings
        '
        Me.cmdChangeSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChangeSettings.BackColor = System.Drawing.Color.White
        Me.cmdChangeSettings.ClickImage = Nothing
        Me.cmdChangeSettings.Description = "I want to select the buttons that will qualify for this coupon at the minor cate" & _
            "gory level."
        Me.cmdChangeSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangeSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangeSettings.Image = Nothing
        Me.cmdChangeSettings.Location = New System.Drawing.Point(3, 301)
        Me.cmdChangeSettings.Name = "cmdChangeSettings"
        Me.cmdChangeSettings.Size = New System.Drawing.Size(727, 64)
        Me.cmdChangeSettings.StretchToFit = True
        Me.cmdChangeSettings.TabIndex = 6
        Me.cmdChangeSettings.Text = "Switch to selecting buttons by minor categories"
        '
        'lblQualifierGroup
        '
        Me.lblQualifierGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQualifierGroup.Location = New System.Drawing.Point(507, 20)
        Me.lblQualifierGroup.Name = "lblQualifierGroup"
        Me.lblQualifierGroup.Size = New System.Drawing.Size(93, 15)
        Me.lblQualifierGroup.TabIndex = 2
        Me.lblQualifierGroup.Text = "Qualifier group:"
        Me.lblQualifierGroup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSearch
        '
        Me.lblSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSearch.Location = New System.Drawing.Point(0, 0)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(733, 15)
        Me.lblSearch.TabIndex = 0
        Me.lblSearch.Text = "Search by screen name, button name or description"
        Me.lblSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.txtSearchWords.Size = New System.Drawing.Size(498, 23)
        Me.txtSearchWords.TabIndex = 1
        '
        'dgvButtons
        '
        Me.dgvButtons.AllowUserToAddRows = False
        Me.dgvButtons.AllowUserToDeleteRows = False
        Me.dgvButtons.AllowUserToResizeRows = False
        Me.dgvButtons.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvButtons.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvButtons.BackgroundColor = System.Drawing.Color.White
        Me.dgvButtons.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvButtons.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvButtons.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvButtons.Location = New System.Drawing.Point(3, 47)
        Me.dgvButtons.Name = "dgvButtons"
        Me.dgvButtons.RowHeadersVisible = False
        Me.dgvButtons.Size = New System.Drawing.Size(727, 223)
        Me.dgvButtons.TabIndex = 4
        '
        'cmbQualifierGroup
        '
        Me.cmbQualifierGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbQualifierGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbQualifierGroup.FormattingEnabled = True
        Me.cmbQualifierGroup.Location = New System.Drawing.Point(597, 18)
        Me.cmbQualifierGroup.Name = "cmbQualifierGroup"
        Me.cmbQualifierGroup.Size = New System.Drawing.Size(133, 23)
        Me.cmbQualifierGroup.TabIndex = 3
        '
        'CouponSelectModifier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbQualifierGroup)
        Me.Controls.Add(Me.txtSearchWords)
        Me.Controls.Add(Me.ckShowSelectedButtons)
        Me.Controls.Add(Me.cmdChangeSettings)
        Me.Controls.Add(Me.lblSearch)
        Me.Controls.Add(Me.dgvButtons)
        Me.Controls.Add(Me.lblQualifierGroup)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponSelectModifier"
        Me.Size = New System.Drawing.Size(733, 368)
        CType(Me.dgvButtons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ckShowSelectedButtons As System.Windows.Forms.CheckBox
    Friend WithEvents cmdChangeSettings As TorreTo.Shell.CommandButton
    Friend WithEvents lblQualifierGroup As System.Windows.Forms.Label
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents txtSearchWords As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents dgvButtons As System.Windows.Forms.DataGridView
    Friend WithEvents cmbQualifierGroup As System.Windows.Forms.ComboBox

End Class
