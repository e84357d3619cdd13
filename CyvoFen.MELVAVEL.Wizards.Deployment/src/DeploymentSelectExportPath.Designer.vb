<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class DeploymentSelectExportPath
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
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.lblHelpText = New System.Windows.Forms.Label
        Me.lnkHelpText = New System.Windows.Forms.LinkLabel
        Me.cmdBrowseForPath = New DevComponents.DotNetBar.ButtonX
        Me.txtBrowsePath = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(1, 137)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(463, 63)
        Me.lblErrorMessage.TabIndex = 8
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lblHelpText
        '
        Me.lblHelpText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHelpText.Location = New System.Drawing.Point(4, 40)
        Me.lblHelpText.Name = "lblHelpText"
        Me.lblHelpText.Size = New System.Drawing.Size(460, 97)
        Me.lblHelpText.TabIndex = 7
        Me.lblHelpText.Text = "Browse to and select a path to export to." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exports wil" & _
            "l be placed in a folder for each site being exported"
        '
        'lnkHelpText
        '
        Me.lnkHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpText.Location = New System.Drawing.Point(0, 331)
        Me.lnkHelpText.Name = "lnkHelpText"
        Me.lnkHelpText.Size = New System.Drawing.Size(467, 15)
        Me.lnkHelpText.TabIndex = 9
        Me.lnkHelpText.TabStop = True
        Me.lnkHelpText.Text = "How will the files export to this path?"
        Me.lnkHelpText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdBrowseForPath
        '
        Me.cmdBrowseForPath.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdBrowseForPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBrowseForPath.Location = New System.Drawing.Point(389, 1)
        Me.cmdBrowseForPath.Name = "cmdBrowseForPath"
        Me.cmdBrowseForPath.Size = New System.Drawing.Size(75, 23)
        Me.cmdBrowseForPath.TabIndex = 6
        Me.cmdBrowseForPath.Text = "Browse"
        '
        'txtBrowsePath
        '
        Me.txtBrowsePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBrowsePath.BackColor = System.Drawing.Color.White
        Me.txtBrowsePath.Border.Class = "TextBoxBorder"
        Me.txtBrowsePath.Location = New System.Drawing.Point(4, 1)
        Me.txtBrowsePath.Name = "txtBrowsePath"
        Me.txtBrowsePath.ReadOnly = True
        Me.txtBrowsePath.Size = New System.Drawing.Size(379, 23)
        Me.txtBrowsePath.TabIndex = 5
        '
        'DeploymentSelectExportPath
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblHelpText)
        Me.Controls.Add(Me.lnkHelpText)
        Me.Controls.Add(Me.cmdBrowseForPath)
        Me.Controls.Add(Me.txtBrowsePath)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DeploymentSelectExportPath"
        Me.Size = New System.Drawing.Size(467, 346)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblHelpText As System.Windows.Forms.Label
    Friend WithEvents lnkHelpText As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdBrowseForPath As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtBrowsePath As DevComponents.DotNetBar.Controls.TextBoxX

End Class
