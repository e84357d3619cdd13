<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeploymentSelectDatabase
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeploymentSelectDatabase))
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lblHelpText = New System.Windows.Forms.Label()
        Me.lnkHelpText = New System.Windows.Forms.LinkLabel()
        Me.cmdBrowseForFile = New DevComponents.DotNetBar.ButtonX()
        Me.txtBrowseFile = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(1, 137)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(373, 63)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lblHelpText
        '
        Me.lblHelpText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHelpText.Location = New System.Drawing.Point(4, 40)
        Me.lblHelpText.Name = "lblHelpText"
        Me.lblHelpText.Size = New System.Drawing.Size(373, 97)
        Me.lblHelpText.TabIndex = 2
        Me.lblHelpText.Text = resources.GetString("lblHelpText.Text")
        '
        'lnkHelpText
        '
        Me.lnkHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpText.Location = New System.Drawing.Point(0, 211)
        Me.lnkHelpText.Name = "lnkHelpText"
        Me.lnkHelpText.Size = New System.Drawing.Size(379, 15)
        Me.lnkHelpText.TabIndex = 4
        Me.lnkHelpText.TabStop = True
        Me.lnkHelpText.Text = "What is Rocket and Landing Pad?"
        Me.lnkHelpText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdBrowseForFile
        '
        Me.cmdBrowseForFile.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdBrowseForFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBrowseForFile.Location = New System.Drawing.Point(302, 1)
        Me.cmdBrowseForFile.Name = "cmdBrowseForFile"
        Me.cmdBrowseForFile.Size = New System.Drawing.Size(75, 23)
        Me.cmdBrowseForFile.TabIndex = 1
        Me.cmdBrowseForFile.Text = "Browse"
        '
        'txtBrowseFile
        '
        Me.txtBrowseFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBrowseFile.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtBrowseFile.Border.Class = "TextBoxBorder"
        Me.txtBrowseFile.Location = New System.Drawing.Point(4, 1)
        Me.txtBrowseFile.Name = "txtBrowseFile"
        Me.txtBrowseFile.ReadOnly = True
        Me.txtBrowseFile.Size = New System.Drawing.Size(292, 23)
        Me.txtBrowseFile.TabIndex = 0
        '
        'DeploymentSelectDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblHelpText)
        Me.Controls.Add(Me.lnkHelpText)
        Me.Controls.Add(Me.cmdBrowseForFile)
        Me.Controls.Add(Me.txtBrowseFile)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DeploymentSelectDatabase"
        Me.Size = New System.Drawing.Size(379, 226)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblHelpText As System.Windows.Forms.Label
    Friend WithEvents lnkHelpText As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdBrowseForFile As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtBrowseFile As DevComponents.DotNetBar.Controls.TextBoxX
End Class
