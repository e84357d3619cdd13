Option Explicit On
Option Infer Off
Option Strict On

Imports System.ComponentModel
Imports CyvoFen.MELVAVEL.Wizards.Resources

<ToolboxItem(False)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonFunctionSelectAdvancedOptions2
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
        Me.grpBulkActivation = New System.Windows.Forms.GroupBox
        Me.ckBulkActivation = New System.Windows.Forms.CheckBox
        Me.grpBulkActivation.SuspendLayout()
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
        'grpBulkActivation
        '
        Me.grpBulkActivation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpBulkActivation.Controls.Add(Me.ckBulkActivation)
        Me.grpBulkActivation.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpBulkActivation.Location = New System.Drawing.Point(3, 0)
        Me.grpBulkActivation.Name = "grpBulkActivation"
        Me.grpBulkActivation.Size = New System.Drawing.Size(583, 60)
        Me.grpBulkActivation.TabIndex = 4
        Me.grpBulkActivation.TabStop = False
        Me.grpBulkActivation.Text = "Activation"
        '
        'ckBulkActivation
        '
        Me.ckBulkActivation.AutoSize = True
        Me.ckBulkActivation.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBulkActivation.Location = New System.Drawing.Point(6, 24)
        Me.ckBulkActivation.Name = "ckBulkActivation"
        Me.ckBulkActivation.Size = New System.Drawing.Size(106, 19)
        Me.ckBulkActivation.TabIndex = 0
        Me.ckBulkActivation.Text = "Bulk Activation"
        Me.ckBulkActivation.UseVisualStyleBackColor = True
        '
        'ButtonFunctionSelectAdvancedOptions2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.grpBulkActivation)
        Me.Controls.Add(Me.lnkWhatDoTheseSettingsDo)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionSelectAdvancedOptions2"
        Me.Size = New System.Drawing.Size(589, 84)
        Me.grpBulkActivation.ResumeLayout(False)
        Me.grpBulkActivation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkWhatDoTheseSettingsDo As System.Windows.Forms.LinkLabel
    Friend WithEvents grpBulkActivation As System.Windows.Forms.GroupBox
    Friend WithEvents ckBulkActivation As System.Windows.Forms.CheckBox
End Class
