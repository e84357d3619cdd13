<System.ComponentModel.ToolboxItem(False)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScreenTurnOnOff
    Inherits TorreTo.Shell.Wizard.WizardPage

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdTurnOnOffTier = New TorreTo.Shell.CommandButton()
        Me.lblMenus = New System.Windows.Forms.Label()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvMenus = New System.Windows.Forms.DataGridView()
        CType(Me.dgvMenus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdTurnOnOffTier
        '
        Me.cmdTurnOnOffTier.BackColor = System.Drawing.Color.White
        Me.cmdTurnOnOffTier.ClickImage = Nothing
        Me.cmdTurnOnOffTier.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdTurnOnOffTier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdTurnOnOffTier.Image = Nothing
        Me.cmdTurnOnOffTier.Location = New System.Drawing.Point(0, 0)
        Me.cmdTurnOnOffTier.Name = "cmdTurnOnOffTier"
        Me.cmdTurnOnOffTier.Size = New System.Drawing.Size(710, 79)
        Me.cmdTurnOnOffTier.StretchToFit = True
        Me.cmdTurnOnOffTier.TabIndex = 0
        Me.cmdTurnOnOffTier.Text = "On/Off"
        '
        'lblMenus
        '
        Me.lblMenus.AutoSize = True
        Me.lblMenus.Location = New System.Drawing.Point(6, 115)
        Me.lblMenus.Name = "lblMenus"
        Me.lblMenus.Size = New System.Drawing.Size(557, 15)
        Me.lblMenus.TabIndex = 2
        Me.lblMenus.Text = "Select the Menu(s) you want to remove this screen from. To add it back you will ha" & _
    "ve to do it manually."
        Me.lblMenus.Visible = False
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Remove"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        '
        'dgvMenus
        '
        Me.dgvMenus.AllowUserToAddRows = False
        Me.dgvMenus.AllowUserToDeleteRows = False
        Me.dgvMenus.AllowUserToResizeRows = False
        Me.dgvMenus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMenus.BackgroundColor = System.Drawing.Color.White
        Me.dgvMenus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvMenus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMenus.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvMenus.Location = New System.Drawing.Point(3, 143)
        Me.dgvMenus.Name = "dgvMenus"
        Me.dgvMenus.RowHeadersVisible = False
        Me.dgvMenus.Size = New System.Drawing.Size(707, 246)
        Me.dgvMenus.TabIndex = 18
        Me.dgvMenus.Visible = False
        '
        'ScreenTurnOnOff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.dgvMenus)
        Me.Controls.Add(Me.lblMenus)
        Me.Controls.Add(Me.cmdTurnOnOffTier)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ScreenTurnOnOff"
        Me.Size = New System.Drawing.Size(710, 389)
        CType(Me.dgvMenus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdTurnOnOffTier As TorreTo.Shell.CommandButton
    Friend WithEvents lblMenus As Label
    Friend WithEvents DataGridViewCheckBoxColumn1 As DataGridViewCheckBoxColumn
    Friend WithEvents dgvMenus As DataGridView
End Class
