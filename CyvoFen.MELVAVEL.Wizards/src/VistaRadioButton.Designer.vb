<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VistaRadioButton
    Inherits System.Windows.Forms.UserControl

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VistaRadioButton))
        Me.pctImage = New System.Windows.Forms.PictureBox()
        Me.optValue = New System.Windows.Forms.RadioButton()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.imlDefaultIcons = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.pctImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pctImage
        '
        Me.pctImage.Location = New System.Drawing.Point(6, 6)
        Me.pctImage.Name = "pctImage"
        Me.pctImage.Size = New System.Drawing.Size(32, 32)
        Me.pctImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pctImage.TabIndex = 0
        Me.pctImage.TabStop = False
        '
        'optValue
        '
        Me.optValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optValue.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.optValue.Location = New System.Drawing.Point(44, 12)
        Me.optValue.Name = "optValue"
        Me.optValue.Size = New System.Drawing.Size(353, 19)
        Me.optValue.TabIndex = 1
        Me.optValue.UseVisualStyleBackColor = True
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.Location = New System.Drawing.Point(44, 34)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(353, 43)
        Me.lblDescription.TabIndex = 2
        '
        'imlDefaultIcons
        '
        Me.imlDefaultIcons.ImageStream = CType(resources.GetObject("imlDefaultIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlDefaultIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imlDefaultIcons.Images.SetKeyName(0, "CheckShield.png")
        Me.imlDefaultIcons.Images.SetKeyName(1, "WarningShield.png")
        Me.imlDefaultIcons.Images.SetKeyName(2, "ErrorShield.png")
        Me.imlDefaultIcons.Images.SetKeyName(3, "HelpShield.png")
        '
        'VistaRadioButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.optValue)
        Me.Controls.Add(Me.pctImage)
        Me.Name = "VistaRadioButton"
        Me.Size = New System.Drawing.Size(400, 80)
        CType(Me.pctImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents pctImage As System.Windows.Forms.PictureBox
    Protected WithEvents optValue As System.Windows.Forms.RadioButton
    Protected WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents imlDefaultIcons As System.Windows.Forms.ImageList
End Class
