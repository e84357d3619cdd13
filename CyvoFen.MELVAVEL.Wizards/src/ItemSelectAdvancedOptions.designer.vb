<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ItemSelectAdvancedOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemSelectAdvancedOptions))
        Me.grpPLUAndXMLOrderingOptions = New System.Windows.Forms.GroupBox
        Me.lblMasterNumber = New System.Windows.Forms.Label
        Me.txtMasterItemNumber = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblAssignItemMasterItemNumber = New System.Windows.Forms.Label
        Me.txtBarcode = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblSetItemBarcodeOrPLUNumber = New System.Windows.Forms.Label
        Me.lnkWhatDoTheseSettingsDo = New System.Windows.Forms.LinkLabel
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.grpPLUAndXMLOrderingOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpPLUAndXMLOrderingOptions
        '
        Me.grpPLUAndXMLOrderingOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPLUAndXMLOrderingOptions.Controls.Add(Me.lblMasterNumber)
        Me.grpPLUAndXMLOrderingOptions.Controls.Add(Me.txtMasterItemNumber)
        Me.grpPLUAndXMLOrderingOptions.Controls.Add(Me.lblAssignItemMasterItemNumber)
        Me.grpPLUAndXMLOrderingOptions.Controls.Add(Me.txtBarcode)
        Me.grpPLUAndXMLOrderingOptions.Controls.Add(Me.lblSetItemBarcodeOrPLUNumber)
        Me.grpPLUAndXMLOrderingOptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpPLUAndXMLOrderingOptions.Location = New System.Drawing.Point(3, 0)
        Me.grpPLUAndXMLOrderingOptions.Name = "grpPLUAndXMLOrderingOptions"
        Me.grpPLUAndXMLOrderingOptions.Size = New System.Drawing.Size(409, 177)
        Me.grpPLUAndXMLOrderingOptions.TabIndex = 0
        Me.grpPLUAndXMLOrderingOptions.TabStop = False
        Me.grpPLUAndXMLOrderingOptions.Text = "PLU and XML ordering options"
        '
        'lblMasterNumber
        '
        Me.lblMasterNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMasterNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMasterNumber.Location = New System.Drawing.Point(3, 75)
        Me.lblMasterNumber.Name = "lblMasterNumber"
        Me.lblMasterNumber.Size = New System.Drawing.Size(400, 15)
        Me.lblMasterNumber.TabIndex = 2
        Me.lblMasterNumber.Text = "Assign a Master item number"
        Me.lblMasterNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMasterItemNumber
        '
        Me.txtMasterItemNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMasterItemNumber.Border.Class = "TextBoxBorder"
        Me.txtMasterItemNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMasterItemNumber.Location = New System.Drawing.Point(6, 93)
        Me.txtMasterItemNumber.MaxLength = 100
        Me.txtMasterItemNumber.Name = "txtMasterItemNumber"
        Me.txtMasterItemNumber.Size = New System.Drawing.Size(397, 23)
        Me.txtMasterItemNumber.TabIndex = 3
        '
        'lblAssignItemMasterItemNumber
        '
        Me.lblAssignItemMasterItemNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAssignItemMasterItemNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssignItemMasterItemNumber.Location = New System.Drawing.Point(6, 119)
        Me.lblAssignItemMasterItemNumber.Name = "lblAssignItemMasterItemNumber"
        Me.lblAssignItemMasterItemNumber.Size = New System.Drawing.Size(397, 50)
        Me.lblAssignItemMasterItemNumber.TabIndex = 4
        Me.lblAssignItemMasterItemNumber.Text = resources.GetString("lblAssignItemMasterItemNumber.Text")
        '
        'txtBarcode
        '
        Me.txtBarcode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBarcode.Border.Class = "TextBoxBorder"
        Me.txtBarcode.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode.Location = New System.Drawing.Point(6, 39)
        Me.txtBarcode.MaxLength = 50
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(397, 23)
        Me.txtBarcode.TabIndex = 1
        '
        'lblSetItemBarcodeOrPLUNumber
        '
        Me.lblSetItemBarcodeOrPLUNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSetItemBarcodeOrPLUNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetItemBarcodeOrPLUNumber.Location = New System.Drawing.Point(3, 21)
        Me.lblSetItemBarcodeOrPLUNumber.Name = "lblSetItemBarcodeOrPLUNumber"
        Me.lblSetItemBarcodeOrPLUNumber.Size = New System.Drawing.Size(400, 15)
        Me.lblSetItemBarcodeOrPLUNumber.TabIndex = 0
        Me.lblSetItemBarcodeOrPLUNumber.Text = "Enter the barcode or PLU number for this item"
        Me.lblSetItemBarcodeOrPLUNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkWhatDoTheseSettingsDo
        '
        Me.lnkWhatDoTheseSettingsDo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkWhatDoTheseSettingsDo.Location = New System.Drawing.Point(0, 342)
        Me.lnkWhatDoTheseSettingsDo.Name = "lnkWhatDoTheseSettingsDo"
        Me.lnkWhatDoTheseSettingsDo.Size = New System.Drawing.Size(418, 15)
        Me.lnkWhatDoTheseSettingsDo.TabIndex = 2
        Me.lnkWhatDoTheseSettingsDo.TabStop = True
        Me.lnkWhatDoTheseSettingsDo.Text = "More information"
        Me.lnkWhatDoTheseSettingsDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 180)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(409, 29)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Visible = False
        '
        'ItemSelectAdvancedOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lnkWhatDoTheseSettingsDo)
        Me.Controls.Add(Me.grpPLUAndXMLOrderingOptions)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemSelectAdvancedOptions"
        Me.Size = New System.Drawing.Size(418, 357)
        Me.grpPLUAndXMLOrderingOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpPLUAndXMLOrderingOptions As System.Windows.Forms.GroupBox
    Friend WithEvents txtBarcode As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblSetItemBarcodeOrPLUNumber As System.Windows.Forms.Label
    Friend WithEvents txtMasterItemNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblAssignItemMasterItemNumber As System.Windows.Forms.Label
    Friend WithEvents lnkWhatDoTheseSettingsDo As System.Windows.Forms.LinkLabel
    Friend WithEvents lblMasterNumber As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
End Class
