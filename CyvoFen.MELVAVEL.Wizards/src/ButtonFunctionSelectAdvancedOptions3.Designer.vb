Option Explicit On
Option Infer Off
Option Strict On

Imports System.ComponentModel
Imports CyvoFen.MELVAVEL.Wizards.Resources

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<ToolboxItem(False)> _
Partial Class ButtonFunctionSelectAdvancedOptions3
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
    Private components As IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkWhatDoTheseSettingsDo = New System.Windows.Forms.LinkLabel
        Me.ckSeatNumberRequired = New System.Windows.Forms.CheckBox
        Me.grpMiscellaneous = New System.Windows.Forms.GroupBox
        Me.grpMiscellaneous.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkWhatDoTheseSettingsDo
        '
        Me.lnkWhatDoTheseSettingsDo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkWhatDoTheseSettingsDo.Location = New System.Drawing.Point(0, 69)
        Me.lnkWhatDoTheseSettingsDo.Name = "lnkWhatDoTheseSettingsDo"
        Me.lnkWhatDoTheseSettingsDo.Size = New System.Drawing.Size(589, 15)
        Me.lnkWhatDoTheseSettingsDo.TabIndex = 3
        Me.lnkWhatDoTheseSettingsDo.TabStop = True
        Me.lnkWhatDoTheseSettingsDo.Text = "More information"
        Me.lnkWhatDoTheseSettingsDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ckSeatNumberRequired
        '
        Me.ckSeatNumberRequired.AutoSize = True
        Me.ckSeatNumberRequired.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckSeatNumberRequired.Location = New System.Drawing.Point(6, 24)
        Me.ckSeatNumberRequired.Name = "ckSeatNumberRequired"
        Me.ckSeatNumberRequired.Size = New System.Drawing.Size(255, 19)
        Me.ckSeatNumberRequired.TabIndex = 0
        Me.ckSeatNumberRequired.Text = "A seat number is required to order this item"
        Me.ckSeatNumberRequired.UseVisualStyleBackColor = True
        '
        'grpMiscellaneous
        '
        Me.grpMiscellaneous.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMiscellaneous.Controls.Add(Me.ckSeatNumberRequired)
        Me.grpMiscellaneous.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpMiscellaneous.Location = New System.Drawing.Point(3, 0)
        Me.grpMiscellaneous.Name = "grpMiscellaneous"
        Me.grpMiscellaneous.Size = New System.Drawing.Size(583, 66)
        Me.grpMiscellaneous.TabIndex = 4
        Me.grpMiscellaneous.TabStop = False
        Me.grpMiscellaneous.Text = "Miscellaneous"
        '
        'ButtonFunctionSelectAdvancedOptions3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.grpMiscellaneous)
        Me.Controls.Add(Me.lnkWhatDoTheseSettingsDo)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionSelectAdvancedOptions3"
        Me.Size = New System.Drawing.Size(589, 84)
        Me.grpMiscellaneous.ResumeLayout(False)
        Me.grpMiscellaneous.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkWhatDoTheseSettingsDo As System.Windows.Forms.LinkLabel
    Friend WithEvents ckSeatNumberRequired As System.Windows.Forms.CheckBox
    Friend WithEvents grpMiscellaneous As System.Windows.Forms.GroupBox
End Class
