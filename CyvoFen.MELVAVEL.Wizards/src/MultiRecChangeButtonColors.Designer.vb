<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiRecChangeButtonColors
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MultiRecChangeButtonColors))
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.buttonConfig = New CyvoFen.MELVAVEL.Wizards.POSiButtonConfig()
        Me.txtButtonName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 260)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(595, 15)
        Me.lblErrorMessage.TabIndex = 5
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'buttonConfig
        '
        Me.buttonConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonConfig.BindableTextBox = Me.txtButtonName
        Me.buttonConfig.CellColor = CType(0, Short)
        Me.buttonConfig.ConceptColors = CType(resources.GetObject("buttonConfig.ConceptColors"), System.Collections.Generic.List(Of System.Collections.Generic.KeyValuePair(Of System.Drawing.Color, String)))
        Me.buttonConfig.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.buttonConfig.Location = New System.Drawing.Point(3, 0)
        Me.buttonConfig.MinimumSize = New System.Drawing.Size(467, 208)
        Me.buttonConfig.Name = "buttonConfig"
        Me.buttonConfig.Size = New System.Drawing.Size(595, 254)
        Me.buttonConfig.TabIndex = 4
        '
        'txtButtonName
        '
        Me.txtButtonName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtButtonName.Border.Class = "TextBoxBorder"
        Me.txtButtonName.Location = New System.Drawing.Point(3, 18)
        Me.txtButtonName.MaxLength = 16
        Me.txtButtonName.Name = "txtButtonName"
        Me.txtButtonName.Size = New System.Drawing.Size(300, 23)
        Me.txtButtonName.TabIndex = 1
        Me.txtButtonName.Visible = False
        '
        'MultiRecChangeButtonColors
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.buttonConfig)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.txtButtonName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MultiRecChangeButtonColors"
        Me.Size = New System.Drawing.Size(598, 375)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents buttonConfig As CyvoFen.MELVAVEL.Wizards.POSiButtonConfig
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents txtButtonName As DevComponents.DotNetBar.Controls.TextBoxX

End Class
