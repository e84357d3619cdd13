<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ButtonModifierSelectAction
    Inherits CyvoFen.MELVAVEL.Wizards.ModifierWizardPage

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
        Me.cmdModifyModifier = New TorreTo.Shell.CommandButton
        Me.cmdAddModifier = New TorreTo.Shell.CommandButton
        Me.lnkWhatDoTheseSettingsDo = New System.Windows.Forms.LinkLabel
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.dgvButtonModifiers = New System.Windows.Forms.DataGridView
        Me.clmnModifierGroupName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnModifierId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnModifierGroupId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnModifierGroupDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnModifierGroupButtons = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnTypeDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmnType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnDown = New System.Windows.Forms.Button
        Me.btnUp = New System.Windows.Forms.Button
        CType(Me.dgvButtonModifiers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdModifyModifier
        '
        Me.cmdModifyModifier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModifyModifier.BackColor = System.Drawing.Color.White
        Me.cmdModifyModifier.ClickImage = Nothing
        Me.cmdModifyModifier.Description = "Click here to make changes to this modifier."
        Me.cmdModifyModifier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdModifyModifier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdModifyModifier.Image = Nothing
        Me.cmdModifyModifier.Location = New System.Drawing.Point(3, 309)
        Me.cmdModifyModifier.Name = "cmdModifyModifier"
        Me.cmdModifyModifier.Size = New System.Drawing.Size(516, 64)
        Me.cmdModifyModifier.StretchToFit = True
        Me.cmdModifyModifier.TabIndex = 4
        Me.cmdModifyModifier.Text = "Manage a modifier"
        '
        'cmdAddModifier
        '
        Me.cmdAddModifier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddModifier.BackColor = System.Drawing.Color.White
        Me.cmdAddModifier.ClickImage = Nothing
        Me.cmdAddModifier.Description = "Add a modifier to this button.<br>You can have up to 15 modifiers per item."
        Me.cmdAddModifier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddModifier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddModifier.Image = Nothing
        Me.cmdAddModifier.Location = New System.Drawing.Point(3, 239)
        Me.cmdAddModifier.Name = "cmdAddModifier"
        Me.cmdAddModifier.Size = New System.Drawing.Size(516, 64)
        Me.cmdAddModifier.StretchToFit = True
        Me.cmdAddModifier.TabIndex = 3
        Me.cmdAddModifier.Text = "Add a modifier"
        '
        'lnkWhatDoTheseSettingsDo
        '
        Me.lnkWhatDoTheseSettingsDo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkWhatDoTheseSettingsDo.Location = New System.Drawing.Point(0, 404)
        Me.lnkWhatDoTheseSettingsDo.Name = "lnkWhatDoTheseSettingsDo"
        Me.lnkWhatDoTheseSettingsDo.Size = New System.Drawing.Size(522, 15)
        Me.lnkWhatDoTheseSettingsDo.TabIndex = 6
        Me.lnkWhatDoTheseSettingsDo.TabStop = True
        Me.lnkWhatDoTheseSettingsDo.Text = "What is a modifier?"
        Me.lnkWhatDoTheseSettingsDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 378)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(516, 26)
        Me.lblErrorMessage.TabIndex = 5
        Me.lblErrorMessage.Visible = False
        '
        'dgvButtonModifiers
        '
        Me.dgvButtonModifiers.AllowUserToAddRows = False
        Me.dgvButtonModifiers.AllowUserToDeleteRows = False
        Me.dgvButtonModifiers.AllowUserToResizeRows = False
        Me.dgvButtonModifiers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvButtonModifiers.BackgroundColor = System.Drawing.Color.White
        Me.dgvButtonModifiers.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvButtonModifiers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvButtonModifiers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnModifierGroupName, Me.clmnModifierId, Me.clmnModifierGroupId, Me.clmnModifierGroupDescription, Me.clmnModifierGroupButtons, Me.clmnTypeDescription, Me.clmnType})
        Me.dgvButtonModifiers.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvButtonModifiers.Location = New System.Drawing.Point(3, 3)
        Me.dgvButtonModifiers.MultiSelect = False
        Me.dgvButtonModifiers.Name = "dgvButtonModifiers"
        Me.dgvButtonModifiers.RowHeadersVisible = False
        Me.dgvButtonModifiers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvButtonModifiers.Size = New System.Drawing.Size(424, 214)
        Me.dgvButtonModifiers.TabIndex = 0
        '
        'clmnModifierGroupName
        '
        Me.clmnModifierGroupName.HeaderText = "Name"
        Me.clmnModifierGroupName.Name = "clmnModifierGroupName"
        Me.clmnModifierGroupName.ReadOnly = True
        '
        'clmnModifierId
        '
        Me.clmnModifierId.HeaderText = "ModifierId"
        Me.clmnModifierId.Name = "clmnModifierId"
        Me.clmnModifierId.ReadOnly = True
        Me.clmnModifierId.Visible = False
        '
        'clmnModifierGroupId
        '
        Me.clmnModifierGroupId.HeaderText = "ModifierGroupId"
        Me.clmnModifierGroupId.Name = "clmnModifierGroupId"
        Me.clmnModifierGroupId.ReadOnly = True
        Me.clmnModifierGroupId.Visible = False
        '
        'clmnModifierGroupDescription
        '
        Me.clmnModifierGroupDescription.HeaderText = "Description"
        Me.clmnModifierGroupDescription.Name = "clmnModifierGroupDescription"
        Me.clmnModifierGroupDescription.ReadOnly = True
        '
        'clmnModifierGroupButtons
        '
        Me.clmnModifierGroupButtons.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmnModifierGroupButtons.HeaderText = "Buttons"
        Me.clmnModifierGroupButtons.Name = "clmnModifierGroupButtons"
        Me.clmnModifierGroupButtons.ReadOnly = True
        '
        'clmnTypeDescription
        '
        Me.clmnTypeDescription.HeaderText = "Modifier Type"
        Me.clmnTypeDescription.Name = "clmnTypeDescription"
        Me.clmnTypeDescription.ReadOnly = True
        Me.clmnTypeDescription.Width = 123
        '
        'clmnType
        '
        Me.clmnType.HeaderText = "Type"
        Me.clmnType.Name = "clmnType"
        Me.clmnType.Visible = False
        '
        'btnDown
        '
        Me.btnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDown.Location = New System.Drawing.Point(433, 32)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(86, 23)
        Me.btnDown.TabIndex = 2
        Me.btnDown.Text = "Move Down"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUp.Location = New System.Drawing.Point(433, 3)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(86, 23)
        Me.btnUp.TabIndex = 1
        Me.btnUp.Text = "Move Up"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'ButtonModifierSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.dgvButtonModifiers)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lnkWhatDoTheseSettingsDo)
        Me.Controls.Add(Me.cmdModifyModifier)
        Me.Controls.Add(Me.cmdAddModifier)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonModifierSelectAction"
        Me.Size = New System.Drawing.Size(522, 419)
        CType(Me.dgvButtonModifiers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdModifyModifier As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAddModifier As TorreTo.Shell.CommandButton
    Friend WithEvents lnkWhatDoTheseSettingsDo As System.Windows.Forms.LinkLabel
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents dgvButtonModifiers As System.Windows.Forms.DataGridView
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents clmnModifierGroupName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnModifierId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnModifierGroupId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnModifierGroupDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnModifierGroupButtons As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnTypeDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnType As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
