<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class MenuEnterFastOrderMiscTableProperties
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
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.lblFastFoodOrderType = New System.Windows.Forms.Label
        Me.grpMiscOptions = New System.Windows.Forms.GroupBox
        Me.lblHoldPrepTicketUntilPaid = New System.Windows.Forms.Label
        Me.ckHoldPrepTicketUntilPaid = New System.Windows.Forms.CheckBox
        Me.ckSuperFastOrder = New System.Windows.Forms.CheckBox
        Me.lblSuperFastFood = New System.Windows.Forms.Label
        Me.grpOrderType = New System.Windows.Forms.GroupBox
        Me.cmbFastOrderOrderType = New System.Windows.Forms.ComboBox
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.ckSetRegularTableCostCenterFromMenu = New System.Windows.Forms.CheckBox
        Me.grpMiscOptions.SuspendLayout()
        Me.grpOrderType.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 266)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(387, 50)
        Me.lblErrorMessage.TabIndex = 2
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lblFastFoodOrderType
        '
        Me.lblFastFoodOrderType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFastFoodOrderType.Location = New System.Drawing.Point(3, 19)
        Me.lblFastFoodOrderType.Name = "lblFastFoodOrderType"
        Me.lblFastFoodOrderType.Size = New System.Drawing.Size(375, 15)
        Me.lblFastFoodOrderType.TabIndex = 0
        Me.lblFastFoodOrderType.Text = "Select fast food order type"
        '
        'grpMiscOptions
        '
        Me.grpMiscOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMiscOptions.Controls.Add(Me.ckSetRegularTableCostCenterFromMenu)
        Me.grpMiscOptions.Controls.Add(Me.lblHoldPrepTicketUntilPaid)
        Me.grpMiscOptions.Controls.Add(Me.ckHoldPrepTicketUntilPaid)
        Me.grpMiscOptions.Controls.Add(Me.ckSuperFastOrder)
        Me.grpMiscOptions.Controls.Add(Me.lblSuperFastFood)
        Me.grpMiscOptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpMiscOptions.Location = New System.Drawing.Point(3, 80)
        Me.grpMiscOptions.Name = "grpMiscOptions"
        Me.grpMiscOptions.Size = New System.Drawing.Size(387, 183)
        Me.grpMiscOptions.TabIndex = 1
        Me.grpMiscOptions.TabStop = False
        Me.grpMiscOptions.Text = "Misc Options"
        '
        'lblHoldPrepTicketUntilPaid
        '
        Me.lblHoldPrepTicketUntilPaid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHoldPrepTicketUntilPaid.Location = New System.Drawing.Point(6, 99)
        Me.lblHoldPrepTicketUntilPaid.Name = "lblHoldPrepTicketUntilPaid"
        Me.lblHoldPrepTicketUntilPaid.Size = New System.Drawing.Size(375, 50)
        Me.lblHoldPrepTicketUntilPaid.TabIndex = 3
        Me.lblHoldPrepTicketUntilPaid.Text = "Misc table (start tab) orders will not be sent to the kitchen until the check has" & _
            " been paid."
        '
        'ckHoldPrepTicketUntilPaid
        '
        Me.ckHoldPrepTicketUntilPaid.AutoSize = True
        Me.ckHoldPrepTicketUntilPaid.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckHoldPrepTicketUntilPaid.Location = New System.Drawing.Point(6, 77)
        Me.ckHoldPrepTicketUntilPaid.Name = "ckHoldPrepTicketUntilPaid"
        Me.ckHoldPrepTicketUntilPaid.Size = New System.Drawing.Size(376, 19)
        Me.ckHoldPrepTicketUntilPaid.TabIndex = 2
        Me.ckHoldPrepTicketUntilPaid.Text = "&Hold the prep ticket until the check is paid (misc table orders only)"
        Me.ckHoldPrepTicketUntilPaid.UseVisualStyleBackColor = True
        '
        'ckSuperFastOrder
        '
        Me.ckSuperFastOrder.AutoSize = True
        Me.ckSuperFastOrder.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckSuperFastOrder.Location = New System.Drawing.Point(6, 24)
        Me.ckSuperFastOrder.Name = "ckSuperFastOrder"
        Me.ckSuperFastOrder.Size = New System.Drawing.Size(153, 19)
        Me.ckSuperFastOrder.TabIndex = 0
        Me.ckSuperFastOrder.Text = "&This is a super fast order"
        Me.ckSuperFastOrder.UseVisualStyleBackColor = True
        '
        'lblSuperFastFood
        '
        Me.lblSuperFastFood.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSuperFastFood.Location = New System.Drawing.Point(6, 46)
        Me.lblSuperFastFood.Name = "lblSuperFastFood"
        Me.lblSuperFastFood.Size = New System.Drawing.Size(375, 50)
        Me.lblSuperFastFood.TabIndex = 1
        Me.lblSuperFastFood.Text = "Enable this option if you want this to be a super fast order menu."
        '
        'grpOrderType
        '
        Me.grpOrderType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpOrderType.Controls.Add(Me.cmbFastOrderOrderType)
        Me.grpOrderType.Controls.Add(Me.lblFastFoodOrderType)
        Me.grpOrderType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpOrderType.Location = New System.Drawing.Point(3, 3)
        Me.grpOrderType.Name = "grpOrderType"
        Me.grpOrderType.Size = New System.Drawing.Size(387, 71)
        Me.grpOrderType.TabIndex = 0
        Me.grpOrderType.TabStop = False
        Me.grpOrderType.Text = "Order Type"
        '
        'cmbFastOrderOrderType
        '
        Me.cmbFastOrderOrderType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbFastOrderOrderType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFastOrderOrderType.FormattingEnabled = True
        Me.cmbFastOrderOrderType.Location = New System.Drawing.Point(6, 37)
        Me.cmbFastOrderOrderType.Name = "cmbFastOrderOrderType"
        Me.cmbFastOrderOrderType.Size = New System.Drawing.Size(375, 23)
        Me.cmbFastOrderOrderType.TabIndex = 3
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 329)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(390, 15)
        Me.lnkHelp.TabIndex = 3
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "More Information"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ckSetRegularTableCostCenterFromMenu
        '
        Me.ckSetRegularTableCostCenterFromMenu.AutoSize = True
        Me.ckSetRegularTableCostCenterFromMenu.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckSetRegularTableCostCenterFromMenu.Location = New System.Drawing.Point(6, 141)
        Me.ckSetRegularTableCostCenterFromMenu.Name = "ckSetRegularTableCostCenterFromMenu"
        Me.ckSetRegularTableCostCenterFromMenu.Size = New System.Drawing.Size(206, 19)
        Me.ckSetRegularTableCostCenterFromMenu.TabIndex = 4
        Me.ckSetRegularTableCostCenterFromMenu.Text = "&Set regular cost center from menu"
        Me.ckSetRegularTableCostCenterFromMenu.UseVisualStyleBackColor = True
        '
        'MenuEnterFastOrderMiscTableProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.grpOrderType)
        Me.Controls.Add(Me.grpMiscOptions)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuEnterFastOrderMiscTableProperties"
        Me.Size = New System.Drawing.Size(390, 344)
        Me.grpMiscOptions.ResumeLayout(False)
        Me.grpMiscOptions.PerformLayout()
        Me.grpOrderType.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblFastFoodOrderType As System.Windows.Forms.Label
    Friend WithEvents grpMiscOptions As System.Windows.Forms.GroupBox
    Friend WithEvents ckHoldPrepTicketUntilPaid As System.Windows.Forms.CheckBox
    Friend WithEvents ckSuperFastOrder As System.Windows.Forms.CheckBox
    Friend WithEvents grpOrderType As System.Windows.Forms.GroupBox
    Friend WithEvents lblSuperFastFood As System.Windows.Forms.Label
    Friend WithEvents lblHoldPrepTicketUntilPaid As System.Windows.Forms.Label
    Friend WithEvents cmbFastOrderOrderType As System.Windows.Forms.ComboBox
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents ckSetRegularTableCostCenterFromMenu As System.Windows.Forms.CheckBox

End Class
