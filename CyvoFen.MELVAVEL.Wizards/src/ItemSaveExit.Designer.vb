<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ItemSaveExit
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
        Me.cmdSave = New TorreTo.Shell.CommandButton
        Me.cmdCancel = New TorreTo.Shell.CommandButton
        Me.lblAlterateNumber = New System.Windows.Forms.Label
        Me.txtAlternateNumber = New System.Windows.Forms.TextBox
        Me.cmdSaveAndAddNew = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.White
        Me.cmdSave.ClickImage = Nothing
        Me.cmdSave.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSave.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSave.Image = Nothing
        Me.cmdSave.Location = New System.Drawing.Point(3, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(348, 64)
        Me.cmdSave.StretchToFit = True
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Yes, I want to save the changes I've made"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.White
        Me.cmdCancel.ClickImage = Nothing
        Me.cmdCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCancel.Image = Nothing
        Me.cmdCancel.Location = New System.Drawing.Point(3, 73)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(348, 64)
        Me.cmdCancel.StretchToFit = True
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "No, I do not want to save the changes I’ve made"
        '
        'lblAlterateNumber
        '
        Me.lblAlterateNumber.AutoSize = True
        Me.lblAlterateNumber.ForeColor = System.Drawing.Color.Red
        Me.lblAlterateNumber.Location = New System.Drawing.Point(3, 253)
        Me.lblAlterateNumber.Name = "lblAlterateNumber"
        Me.lblAlterateNumber.Size = New System.Drawing.Size(283, 15)
        Me.lblAlterateNumber.TabIndex = 2
        Me.lblAlterateNumber.Text = "* Requested number taken.  Please provide new one."
        Me.lblAlterateNumber.Visible = False
        '
        'txtAlternateNumber
        '
        Me.txtAlternateNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAlternateNumber.Location = New System.Drawing.Point(6, 276)
        Me.txtAlternateNumber.Name = "txtAlternateNumber"
        Me.txtAlternateNumber.Size = New System.Drawing.Size(56, 23)
        Me.txtAlternateNumber.TabIndex = 3
        Me.txtAlternateNumber.Visible = False
        '
        'cmdSaveAndAddNew
        '
        Me.cmdSaveAndAddNew.BackColor = System.Drawing.Color.White
        Me.cmdSaveAndAddNew.ClickImage = Nothing
        Me.cmdSaveAndAddNew.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSaveAndAddNew.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSaveAndAddNew.Image = Nothing
        Me.cmdSaveAndAddNew.Location = New System.Drawing.Point(3, 143)
        Me.cmdSaveAndAddNew.Name = "cmdSaveAndAddNew"
        Me.cmdSaveAndAddNew.Size = New System.Drawing.Size(348, 64)
        Me.cmdSaveAndAddNew.StretchToFit = True
        Me.cmdSaveAndAddNew.TabIndex = 2
        Me.cmdSaveAndAddNew.Text = "Yes, I want to save changes and create another"
        Me.cmdSaveAndAddNew.Visible = False
        '
        'ItemSaveExit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdSaveAndAddNew)
        Me.Controls.Add(Me.txtAlternateNumber)
        Me.Controls.Add(Me.lblAlterateNumber)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemSaveExit"
        Me.Size = New System.Drawing.Size(354, 320)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSave As TorreTo.Shell.CommandButton
    Friend WithEvents cmdCancel As TorreTo.Shell.CommandButton
    Friend WithEvents lblAlterateNumber As System.Windows.Forms.Label
    Friend WithEvents txtAlternateNumber As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveAndAddNew As TorreTo.Shell.CommandButton
End Class
