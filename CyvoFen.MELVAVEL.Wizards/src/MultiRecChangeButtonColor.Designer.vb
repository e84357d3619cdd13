<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiRecChangeButtonColor
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'WizardPage overrides dispose to clean up the component list.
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

    'Required by the Wizard Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Wizard Designer
    'It can be modified using the Wizard Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dgvButtonList = New System.Windows.Forms.DataGridView
        Me.ButtonName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ButtonDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ItemNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ItemDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ItemId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdCapsAllButtons = New System.Windows.Forms.Button
        Me.cmbPosiColors = New TorreTo.Shell.POSButtonComboBox
        Me.txtBitmapNumber = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblBitmapNumber = New System.Windows.Forms.Label
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblErrorMessage = New System.Windows.Forms.Label
        CType(Me.dgvButtonList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvButtonList
        '
        Me.dgvButtonList.AllowUserToAddRows = False
        Me.dgvButtonList.AllowUserToDeleteRows = False
        Me.dgvButtonList.AllowUserToResizeRows = False
        Me.dgvButtonList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvButtonList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvButtonList.BackgroundColor = System.Drawing.Color.White
        Me.dgvButtonList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvButtonList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvButtonList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ButtonName, Me.ButtonDescription, Me.ItemNumber, Me.ItemName, Me.ItemDescription, Me.ItemId})
        Me.dgvButtonList.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvButtonList.Location = New System.Drawing.Point(3, 33)
        Me.dgvButtonList.Name = "dgvButtonList"
        Me.dgvButtonList.RowHeadersVisible = False
        Me.dgvButtonList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvButtonList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvButtonList.Size = New System.Drawing.Size(595, 290)
        Me.dgvButtonList.TabIndex = 2
        '
        'ButtonName
        '
        Me.ButtonName.HeaderText = "Button Name"
        Me.ButtonName.MaxInputLength = 16
        Me.ButtonName.Name = "ButtonName"
        '
        'ButtonDescription
        '
        Me.ButtonDescription.HeaderText = "Button Description"
        Me.ButtonDescription.MaxInputLength = 255
        Me.ButtonDescription.Name = "ButtonDescription"
        '
        'ItemNumber
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightGray
        Me.ItemNumber.DefaultCellStyle = DataGridViewCellStyle1
        Me.ItemNumber.HeaderText = "Item Number"
        Me.ItemNumber.Name = "ItemNumber"
        Me.ItemNumber.ReadOnly = True
        '
        'ItemName
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightGray
        Me.ItemName.DefaultCellStyle = DataGridViewCellStyle2
        Me.ItemName.HeaderText = "Item Name"
        Me.ItemName.Name = "ItemName"
        Me.ItemName.ReadOnly = True
        '
        'ItemDescription
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightGray
        Me.ItemDescription.DefaultCellStyle = DataGridViewCellStyle3
        Me.ItemDescription.HeaderText = "Item Description"
        Me.ItemDescription.Name = "ItemDescription"
        Me.ItemDescription.ReadOnly = True
        '
        'ItemId
        '
        Me.ItemId.HeaderText = "Item Id"
        Me.ItemId.Name = "ItemId"
        Me.ItemId.Visible = False
        '
        'cmdCapsAllButtons
        '
        Me.cmdCapsAllButtons.Location = New System.Drawing.Point(4, 4)
        Me.cmdCapsAllButtons.Name = "cmdCapsAllButtons"
        Me.cmdCapsAllButtons.Size = New System.Drawing.Size(148, 23)
        Me.cmdCapsAllButtons.TabIndex = 0
        Me.cmdCapsAllButtons.Text = "Capitalize Button Names"
        Me.cmdCapsAllButtons.UseVisualStyleBackColor = True
        '
        'cmbPosiColors
        '
        Me.cmbPosiColors.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPosiColors.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPosiColors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosiColors.FormattingEnabled = True
        Me.cmbPosiColors.Location = New System.Drawing.Point(158, 5)
        Me.cmbPosiColors.Name = "cmbPosiColors"
        Me.cmbPosiColors.Size = New System.Drawing.Size(440, 24)
        Me.cmbPosiColors.TabIndex = 3
        '
        'txtBitmapNumber
        '
        Me.txtBitmapNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtBitmapNumber.Border.Class = "TextBoxBorder"
        Me.txtBitmapNumber.Location = New System.Drawing.Point(6, 354)
        Me.txtBitmapNumber.MaxLength = 3
        Me.txtBitmapNumber.Name = "txtBitmapNumber"
        Me.txtBitmapNumber.Size = New System.Drawing.Size(159, 23)
        Me.txtBitmapNumber.TabIndex = 9
        '
        'lblBitmapNumber
        '
        Me.lblBitmapNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBitmapNumber.AutoSize = True
        Me.lblBitmapNumber.Location = New System.Drawing.Point(3, 336)
        Me.lblBitmapNumber.Name = "lblBitmapNumber"
        Me.lblBitmapNumber.Size = New System.Drawing.Size(275, 15)
        Me.lblBitmapNumber.TabIndex = 8
        Me.lblBitmapNumber.Text = "Enter Bitmap Number (Leave at ""0"" if not assigned)"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Button Name"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 119
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Button Description"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 119
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.LightGray
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn3.HeaderText = "Item Number"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 118
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.LightGray
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn4.HeaderText = "Item Name"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 119
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.LightGray
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn5.HeaderText = "Item Description"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 119
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Item Id"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Visible = False
        Me.DataGridViewTextBoxColumn6.Width = 99
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.AutoSize = True
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 225)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(0, 15)
        Me.lblErrorMessage.TabIndex = 10
        Me.lblErrorMessage.Visible = False
        '
        'ButtonItemButtonsEnterDescription
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.txtBitmapNumber)
        Me.Controls.Add(Me.lblBitmapNumber)
        Me.Controls.Add(Me.cmbPosiColors)
        Me.Controls.Add(Me.cmdCapsAllButtons)
        Me.Controls.Add(Me.dgvButtonList)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonItemButtonsEnterDescription"
        Me.Size = New System.Drawing.Size(598, 378)
        CType(Me.dgvButtonList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvButtonList As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdCapsAllButtons As System.Windows.Forms.Button
    Friend WithEvents cmbPosiColors As TorreTo.Shell.POSButtonComboBox
    Friend WithEvents txtBitmapNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblBitmapNumber As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label

End Class
