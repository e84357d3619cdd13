<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonFunctionSelectModifierFunctionType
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
        Me.cmdUpsizeItem = New TorreTo.Shell.CommandButton
        Me.cmdChangeItemPrice = New TorreTo.Shell.CommandButton
        Me.cmdChangeItemPrintOrder = New TorreTo.Shell.CommandButton
        Me.cmdAddMemoToItem = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdUpsizeItem
        '
        Me.cmdUpsizeItem.BackColor = System.Drawing.Color.White
        Me.cmdUpsizeItem.ClickImage = Nothing
        Me.cmdUpsizeItem.Description = "This button will up size a sales item by using the next item number in the POSito" & _
            "uch <br>database."
        Me.cmdUpsizeItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdUpsizeItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdUpsizeItem.Image = Nothing
        Me.cmdUpsizeItem.Location = New System.Drawing.Point(3, 73)
        Me.cmdUpsizeItem.Name = "cmdUpsizeItem"
        Me.cmdUpsizeItem.Size = New System.Drawing.Size(476, 64)
        Me.cmdUpsizeItem.StretchToFit = True
        Me.cmdUpsizeItem.TabIndex = 1
        Me.cmdUpsizeItem.Text = "Up size a sales item"
        '
        'cmdChangeItemPrice
        '
        Me.cmdChangeItemPrice.BackColor = System.Drawing.Color.White
        Me.cmdChangeItemPrice.ClickImage = Nothing
        Me.cmdChangeItemPrice.Description = "This button will multiply the price of an item or change the price level used on " & _
            "a guest <br>check."
        Me.cmdChangeItemPrice.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangeItemPrice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangeItemPrice.Image = Nothing
        Me.cmdChangeItemPrice.Location = New System.Drawing.Point(3, 3)
        Me.cmdChangeItemPrice.Name = "cmdChangeItemPrice"
        Me.cmdChangeItemPrice.Size = New System.Drawing.Size(476, 64)
        Me.cmdChangeItemPrice.StretchToFit = True
        Me.cmdChangeItemPrice.TabIndex = 0
        Me.cmdChangeItemPrice.Text = "Change or multiply the price of a sales item"
        '
        'cmdChangeItemPrintOrder
        '
        Me.cmdChangeItemPrintOrder.BackColor = System.Drawing.Color.White
        Me.cmdChangeItemPrintOrder.ClickImage = Nothing
        Me.cmdChangeItemPrintOrder.Description = "This button will change the order an item prints on a prep ticket."
        Me.cmdChangeItemPrintOrder.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangeItemPrintOrder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangeItemPrintOrder.Image = Nothing
        Me.cmdChangeItemPrintOrder.Location = New System.Drawing.Point(3, 213)
        Me.cmdChangeItemPrintOrder.Name = "cmdChangeItemPrintOrder"
        Me.cmdChangeItemPrintOrder.Size = New System.Drawing.Size(476, 64)
        Me.cmdChangeItemPrintOrder.StretchToFit = True
        Me.cmdChangeItemPrintOrder.TabIndex = 3
        Me.cmdChangeItemPrintOrder.Text = "Change the print order of an item"
        '
        'cmdAddMemoToItem
        '
        Me.cmdAddMemoToItem.BackColor = System.Drawing.Color.White
        Me.cmdAddMemoToItem.ClickImage = Nothing
        Me.cmdAddMemoToItem.Description = "This button will allow users to enter a memo that will print to the prep ticket.  " & _
            ""
        Me.cmdAddMemoToItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddMemoToItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddMemoToItem.Image = Nothing
        Me.cmdAddMemoToItem.Location = New System.Drawing.Point(3, 143)
        Me.cmdAddMemoToItem.Name = "cmdAddMemoToItem"
        Me.cmdAddMemoToItem.Size = New System.Drawing.Size(476, 64)
        Me.cmdAddMemoToItem.StretchToFit = True
        Me.cmdAddMemoToItem.TabIndex = 2
        Me.cmdAddMemoToItem.Text = "Add a memo to a sales item"
        '
        'ButtonFunctionSelectModifierFunctionType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdChangeItemPrintOrder)
        Me.Controls.Add(Me.cmdAddMemoToItem)
        Me.Controls.Add(Me.cmdUpsizeItem)
        Me.Controls.Add(Me.cmdChangeItemPrice)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionSelectModifierFunctionType"
        Me.Size = New System.Drawing.Size(482, 290)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdUpsizeItem As TorreTo.Shell.CommandButton
    Friend WithEvents cmdChangeItemPrice As TorreTo.Shell.CommandButton
    Friend WithEvents cmdChangeItemPrintOrder As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAddMemoToItem As TorreTo.Shell.CommandButton
End Class
