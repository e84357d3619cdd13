<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriceTierSelectCreateItem
    Inherits TorreTo.Shell.Wizard.WizardPage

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
        Me.cmdYes = New TorreTo.Shell.CommandButton
        Me.cmdNo = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        ' 
        ' cmdYes
        ' 
        Me.cmdYes.Anchor = (CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
        Me.cmdYes.BackColor = System.Drawing.Color.White
        Me.cmdYes.ClickImage = Nothing
        Me.cmdYes.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdYes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdYes.Image = Nothing
        Me.cmdYes.Location = New System.Drawing.Point(3, 3)
        Me.cmdYes.Name = "cmdYes"
        Me.cmdYes.Size = New System.Drawing.Size(421, 64)
        Me.cmdYes.TabIndex = 0
        Me.cmdYes.Text = "Yes"
        ' 
        ' cmdNo
        ' 
        Me.cmdNo.Anchor = (CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
        Me.cmdNo.BackColor = System.Drawing.Color.White
        Me.cmdNo.ClickImage = Nothing
        Me.cmdNo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdNo.Image = Nothing
        Me.cmdNo.Location = New System.Drawing.Point(3, 73)
        Me.cmdNo.Name = "cmdNo"
        Me.cmdNo.Size = New System.Drawing.Size(421, 64)
        Me.cmdNo.TabIndex = 1
        Me.cmdNo.Text = "No"
        ' 
        ' PriceTierSelectCreateItem
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdNo)
        Me.Controls.Add(Me.cmdYes)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PriceTierSelectCreateItem"
        Me.Size = New System.Drawing.Size(427, 147)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdYes As TorreTo.Shell.CommandButton
    Friend WithEvents cmdNo As TorreTo.Shell.CommandButton

End Class
