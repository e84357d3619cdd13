<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class POSiButtonConfig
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
        Me.lblSelectAColor = New System.Windows.Forms.Label()
        Me.cmbPosiColors = New TorreTo.Shell.POSButtonComboBox()
        Me.lblPreview = New System.Windows.Forms.Label()
        Me.posiButtonNormal2 = New POSiButton()
        Me.posiButtonQuad = New POSiButton()
        Me.posiButtonTall = New POSiButton()
        Me.posiButtonWide = New POSiButton()
        Me.posiButtonNormal1 = New POSiButton()
        Me.SuspendLayout()
        '
        'lblSelectAColor
        '
        Me.lblSelectAColor.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSelectAColor.Location = New System.Drawing.Point(0, 0)
        Me.lblSelectAColor.Name = "lblSelectAColor"
        Me.lblSelectAColor.Size = New System.Drawing.Size(471, 17)
        Me.lblSelectAColor.TabIndex = 0
        Me.lblSelectAColor.Text = "Select a color"
        Me.lblSelectAColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbPosiColors
        '
        Me.cmbPosiColors.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPosiColors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosiColors.FormattingEnabled = True
        Me.cmbPosiColors.Location = New System.Drawing.Point(0, 21)
        Me.cmbPosiColors.Name = "cmbPosiColors"
        Me.cmbPosiColors.Size = New System.Drawing.Size(466, 24)
        Me.cmbPosiColors.TabIndex = 1
        '
        'lblPreview
        '
        Me.lblPreview.AutoSize = True
        Me.lblPreview.Location = New System.Drawing.Point(0, 57)
        Me.lblPreview.Name = "lblPreview"
        Me.lblPreview.Size = New System.Drawing.Size(87, 15)
        Me.lblPreview.TabIndex = 2
        Me.lblPreview.Text = "Button preview"
        '
        'posiButtonNormal2
        '
        Me.posiButtonNormal2.BackColor = System.Drawing.Color.Black
        Me.posiButtonNormal2.DropShadow = True
        Me.posiButtonNormal2.ForeColor = System.Drawing.Color.White
        Me.posiButtonNormal2.Location = New System.Drawing.Point(236, 145)
        Me.posiButtonNormal2.Name = "posiButtonNormal2"
        Me.posiButtonNormal2.Size = New System.Drawing.Size(230, 35)
        Me.posiButtonNormal2.TabIndex = 6
        '
        'posiButtonQuad
        '
        Me.posiButtonQuad.BackColor = System.Drawing.Color.Black
        Me.posiButtonQuad.ButtonSize = Global.Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.Quad
        Me.posiButtonQuad.DropShadow = True
        Me.posiButtonQuad.ForeColor = System.Drawing.Color.White
        Me.posiButtonQuad.Location = New System.Drawing.Point(2, 180)
        Me.posiButtonQuad.Name = "posiButtonQuad"
        Me.posiButtonQuad.Size = New System.Drawing.Size(464, 70)
        Me.posiButtonQuad.TabIndex = 7
        '
        'posiButtonTall
        '
        Me.posiButtonTall.BackColor = System.Drawing.Color.Black
        Me.posiButtonTall.ButtonSize = Global.Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.SingleTall
        Me.posiButtonTall.DropShadow = True
        Me.posiButtonTall.ForeColor = System.Drawing.Color.White
        Me.posiButtonTall.Location = New System.Drawing.Point(2, 110)
        Me.posiButtonTall.Name = "posiButtonTall"
        Me.posiButtonTall.Size = New System.Drawing.Size(234, 70)
        Me.posiButtonTall.TabIndex = 4
        '
        'posiButtonWide
        '
        Me.posiButtonWide.BackColor = System.Drawing.Color.Black
        Me.posiButtonWide.ButtonSize = Global.Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes.SingleWide
        Me.posiButtonWide.DropShadow = True
        Me.posiButtonWide.ForeColor = System.Drawing.Color.White
        Me.posiButtonWide.Location = New System.Drawing.Point(2, 75)
        Me.posiButtonWide.Name = "posiButtonWide"
        Me.posiButtonWide.Size = New System.Drawing.Size(464, 35)
        Me.posiButtonWide.TabIndex = 3
        '
        'posiButtonNormal1
        '
        Me.posiButtonNormal1.BackColor = System.Drawing.Color.Black
        Me.posiButtonNormal1.DropShadow = True
        Me.posiButtonNormal1.ForeColor = System.Drawing.Color.White
        Me.posiButtonNormal1.Location = New System.Drawing.Point(236, 110)
        Me.posiButtonNormal1.Name = "posiButtonNormal1"
        Me.posiButtonNormal1.Size = New System.Drawing.Size(230, 35)
        Me.posiButtonNormal1.TabIndex = 5
        '
        'POSiButtonConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.posiButtonNormal2)
        Me.Controls.Add(Me.posiButtonQuad)
        Me.Controls.Add(Me.posiButtonTall)
        Me.Controls.Add(Me.posiButtonWide)
        Me.Controls.Add(Me.lblSelectAColor)
        Me.Controls.Add(Me.cmbPosiColors)
        Me.Controls.Add(Me.posiButtonNormal1)
        Me.Controls.Add(Me.lblPreview)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MinimumSize = New System.Drawing.Size(467, 208)
        Me.Name = "POSiButtonConfig"
        Me.Size = New System.Drawing.Size(471, 254)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents posiButtonNormal1 As POSiButton
    Friend WithEvents cmbPosiColors As TorreTo.Shell.POSButtonComboBox
    Friend WithEvents lblSelectAColor As System.Windows.Forms.Label
    Friend WithEvents posiButtonWide As POSiButton
    Friend WithEvents posiButtonTall As POSiButton
    Friend WithEvents posiButtonQuad As POSiButton
    Friend WithEvents posiButtonNormal2 As POSiButton
    Friend WithEvents lblPreview As System.Windows.Forms.Label

End Class
