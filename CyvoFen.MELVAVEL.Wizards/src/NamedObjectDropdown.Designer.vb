<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NamedObjectDropdown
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
        Me.lblObjectTitle = New System.Windows.Forms.Label()
        Me.pctObjectImage = New System.Windows.Forms.PictureBox()
        Me.cmbObjectSelect = New System.Windows.Forms.ComboBox()
        CType(Me.pctObjectImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblObjectTitle
        '
        Me.lblObjectTitle.Location = New System.Drawing.Point(33, 7)
        Me.lblObjectTitle.Name = "lblObjectTitle"
        Me.lblObjectTitle.Size = New System.Drawing.Size(163, 24)
        Me.lblObjectTitle.TabIndex = 0
        Me.lblObjectTitle.Text = "Object Title"
        Me.lblObjectTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pctObjectImage
        '
        Me.pctObjectImage.Location = New System.Drawing.Point(3, 8)
        Me.pctObjectImage.Name = "pctObjectImage"
        Me.pctObjectImage.Size = New System.Drawing.Size(24, 24)
        Me.pctObjectImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pctObjectImage.TabIndex = 1
        Me.pctObjectImage.TabStop = False
        '
        'cmbObjectSelect
        '
        Me.cmbObjectSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbObjectSelect.FormattingEnabled = True
        Me.cmbObjectSelect.Location = New System.Drawing.Point(202, 10)
        Me.cmbObjectSelect.Name = "cmbObjectSelect"
        Me.cmbObjectSelect.Size = New System.Drawing.Size(211, 21)
        Me.cmbObjectSelect.TabIndex = 2
        '
        'NamedObjectDropdown
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbObjectSelect)
        Me.Controls.Add(Me.pctObjectImage)
        Me.Controls.Add(Me.lblObjectTitle)
        Me.Name = "NamedObjectDropdown"
        Me.Size = New System.Drawing.Size(416, 40)
        CType(Me.pctObjectImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblObjectTitle As System.Windows.Forms.Label
    Friend WithEvents pctObjectImage As System.Windows.Forms.PictureBox
    Friend WithEvents cmbObjectSelect As System.Windows.Forms.ComboBox

End Class
