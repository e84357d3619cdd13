<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class MenuSelectCostCenter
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
        Me.lblMiscTableCostCenterInformation = New System.Windows.Forms.Label
        Me.lblMiscTableCostCenter = New System.Windows.Forms.Label
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.lblFastOrderCostCenterInformation = New System.Windows.Forms.Label
        Me.lblFastOrderCostCenter = New System.Windows.Forms.Label
        Me.cmbFastOrderCostCenter = New System.Windows.Forms.ComboBox
        Me.cmbMiscTableCostCenter = New System.Windows.Forms.ComboBox
        Me.lblOverrideTableCostCenter = New System.Windows.Forms.Label
        Me.cmbOverrideTableCostCenter = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'lblMiscTableCostCenterInformation
        '
        Me.lblMiscTableCostCenterInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMiscTableCostCenterInformation.Location = New System.Drawing.Point(3, 180)
        Me.lblMiscTableCostCenterInformation.Name = "lblMiscTableCostCenterInformation"
        Me.lblMiscTableCostCenterInformation.Size = New System.Drawing.Size(384, 50)
        Me.lblMiscTableCostCenterInformation.TabIndex = 5
        Me.lblMiscTableCostCenterInformation.Text = "Misc table orders (also known as Star Tab orders) do not use a table number and ha" & _
            "ve no associated cost center.  You must select a cost center for sales reporting." & _
            " "
        '
        'lblMiscTableCostCenter
        '
        Me.lblMiscTableCostCenter.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMiscTableCostCenter.Location = New System.Drawing.Point(0, 120)
        Me.lblMiscTableCostCenter.Name = "lblMiscTableCostCenter"
        Me.lblMiscTableCostCenter.Size = New System.Drawing.Size(387, 15)
        Me.lblMiscTableCostCenter.TabIndex = 3
        Me.lblMiscTableCostCenter.Text = "Select the misc table cost center"
        Me.lblMiscTableCostCenter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(6, 342)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(384, 50)
        Me.lblErrorMessage.TabIndex = 6
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lblFastOrderCostCenterInformation
        '
        Me.lblFastOrderCostCenterInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFastOrderCostCenterInformation.Location = New System.Drawing.Point(3, 60)
        Me.lblFastOrderCostCenterInformation.Name = "lblFastOrderCostCenterInformation"
        Me.lblFastOrderCostCenterInformation.Size = New System.Drawing.Size(384, 50)
        Me.lblFastOrderCostCenterInformation.TabIndex = 2
        Me.lblFastOrderCostCenterInformation.Text = "Fast order does not use a table number and has no associated cost center. You must" & _
            " select a cost center for sales reporting."
        '
        'lblFastOrderCostCenter
        '
        Me.lblFastOrderCostCenter.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFastOrderCostCenter.Location = New System.Drawing.Point(0, 0)
        Me.lblFastOrderCostCenter.Name = "lblFastOrderCostCenter"
        Me.lblFastOrderCostCenter.Size = New System.Drawing.Size(390, 15)
        Me.lblFastOrderCostCenter.TabIndex = 0
        Me.lblFastOrderCostCenter.Text = "Select the fast order cost center"
        '
        'cmbFastOrderCostCenter
        '
        Me.cmbFastOrderCostCenter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbFastOrderCostCenter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFastOrderCostCenter.FormattingEnabled = True
        Me.cmbFastOrderCostCenter.Location = New System.Drawing.Point(3, 18)
        Me.cmbFastOrderCostCenter.Name = "cmbFastOrderCostCenter"
        Me.cmbFastOrderCostCenter.Size = New System.Drawing.Size(384, 23)
        Me.cmbFastOrderCostCenter.TabIndex = 1
        '
        'cmbMiscTableCostCenter
        '
        Me.cmbMiscTableCostCenter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMiscTableCostCenter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMiscTableCostCenter.FormattingEnabled = True
        Me.cmbMiscTableCostCenter.Location = New System.Drawing.Point(3, 138)
        Me.cmbMiscTableCostCenter.Name = "cmbMiscTableCostCenter"
        Me.cmbMiscTableCostCenter.Size = New System.Drawing.Size(384, 23)
        Me.cmbMiscTableCostCenter.TabIndex = 4
        '
        'lblOverrideTableCostCenter
        '
        Me.lblOverrideTableCostCenter.AutoSize = True
        Me.lblOverrideTableCostCenter.Location = New System.Drawing.Point(2, 252)
        Me.lblOverrideTableCostCenter.Name = "lblOverrideTableCostCenter"
        Me.lblOverrideTableCostCenter.Size = New System.Drawing.Size(194, 15)
        Me.lblOverrideTableCostCenter.TabIndex = 7
        Me.lblOverrideTableCostCenter.Text = "Select the table cost center override"
        '
        'cmbOverrideTableCostCenter
        '
        Me.cmbOverrideTableCostCenter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbOverrideTableCostCenter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOverrideTableCostCenter.DropDownWidth = 384
        Me.cmbOverrideTableCostCenter.FormattingEnabled = True
        Me.cmbOverrideTableCostCenter.Location = New System.Drawing.Point(3, 270)
        Me.cmbOverrideTableCostCenter.Name = "cmbOverrideTableCostCenter"
        Me.cmbOverrideTableCostCenter.Size = New System.Drawing.Size(384, 23)
        Me.cmbOverrideTableCostCenter.TabIndex = 8
        '
        'MenuSelectCostCenter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbOverrideTableCostCenter)
        Me.Controls.Add(Me.lblOverrideTableCostCenter)
        Me.Controls.Add(Me.cmbMiscTableCostCenter)
        Me.Controls.Add(Me.cmbFastOrderCostCenter)
        Me.Controls.Add(Me.lblMiscTableCostCenterInformation)
        Me.Controls.Add(Me.lblMiscTableCostCenter)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblFastOrderCostCenterInformation)
        Me.Controls.Add(Me.lblFastOrderCostCenter)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuSelectCostCenter"
        Me.Size = New System.Drawing.Size(390, 400)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMiscTableCostCenterInformation As System.Windows.Forms.Label
    Friend WithEvents lblMiscTableCostCenter As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblFastOrderCostCenterInformation As System.Windows.Forms.Label
    Friend WithEvents lblFastOrderCostCenter As System.Windows.Forms.Label
    Friend WithEvents cmbFastOrderCostCenter As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMiscTableCostCenter As System.Windows.Forms.ComboBox
    Friend WithEvents lblOverrideTableCostCenter As System.Windows.Forms.Label
    Friend WithEvents cmbOverrideTableCostCenter As System.Windows.Forms.ComboBox

End Class
