<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScreenSelectType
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
    Friend WithEvents cmdCouponScreen As TorreTo.Shell.CommandButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdCouponScreen = New TorreTo.Shell.CommandButton()
        Me.linkTellMeMore = New System.Windows.Forms.LinkLabel()
        Me.cmdMenuScreen = New TorreTo.Shell.CommandButton()
        Me.cmdLocalScreen = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdCouponScreen
        '
        Me.cmdCouponScreen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCouponScreen.BackColor = System.Drawing.Color.White
        Me.cmdCouponScreen.ClickImage = Nothing
        Me.cmdCouponScreen.Description = "Create a screen for coupons."
        Me.cmdCouponScreen.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCouponScreen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCouponScreen.Image = Nothing
        Me.cmdCouponScreen.Location = New System.Drawing.Point(3, 143)
        Me.cmdCouponScreen.Name = "cmdCouponScreen"
        Me.cmdCouponScreen.Size = New System.Drawing.Size(461, 64)
        Me.cmdCouponScreen.StretchToFit = True
        Me.cmdCouponScreen.TabIndex = 2
        Me.cmdCouponScreen.Text = "Comp screen"
        Me.cmdCouponScreen.Visible = False
        '
        'linkTellMeMore
        '
        Me.linkTellMeMore.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkTellMeMore.Location = New System.Drawing.Point(0, 216)
        Me.linkTellMeMore.Name = "linkTellMeMore"
        Me.linkTellMeMore.Size = New System.Drawing.Size(467, 15)
        Me.linkTellMeMore.TabIndex = 3
        Me.linkTellMeMore.TabStop = True
        Me.linkTellMeMore.Text = "What should I do?"
        Me.linkTellMeMore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdMenuScreen
        '
        Me.cmdMenuScreen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMenuScreen.BackColor = System.Drawing.Color.White
        Me.cmdMenuScreen.ClickImage = Nothing
        Me.cmdMenuScreen.Description = "Create a screen for sales buttons."
        Me.cmdMenuScreen.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdMenuScreen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdMenuScreen.Image = Nothing
        Me.cmdMenuScreen.Location = New System.Drawing.Point(3, 3)
        Me.cmdMenuScreen.Name = "cmdMenuScreen"
        Me.cmdMenuScreen.Size = New System.Drawing.Size(461, 64)
        Me.cmdMenuScreen.StretchToFit = True
        Me.cmdMenuScreen.TabIndex = 0
        Me.cmdMenuScreen.Text = "Menu screen"
        '
        'cmdLocalScreen
        '
        Me.cmdLocalScreen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLocalScreen.BackColor = System.Drawing.Color.White
        Me.cmdLocalScreen.ClickImage = Nothing
        Me.cmdLocalScreen.Description = "Local screens are managed at the store level and are local to each site."
        Me.cmdLocalScreen.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdLocalScreen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdLocalScreen.Image = Nothing
        Me.cmdLocalScreen.Location = New System.Drawing.Point(3, 73)
        Me.cmdLocalScreen.Name = "cmdLocalScreen"
        Me.cmdLocalScreen.Size = New System.Drawing.Size(461, 64)
        Me.cmdLocalScreen.StretchToFit = True
        Me.cmdLocalScreen.TabIndex = 4
        Me.cmdLocalScreen.Text = "Local screen"
        '
        'ScreenSelectType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdLocalScreen)
        Me.Controls.Add(Me.cmdCouponScreen)
        Me.Controls.Add(Me.linkTellMeMore)
        Me.Controls.Add(Me.cmdMenuScreen)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ScreenSelectType"
        Me.Size = New System.Drawing.Size(467, 231)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents linkTellMeMore As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdMenuScreen As TorreTo.Shell.CommandButton
    Friend WithEvents cmdLocalScreen As TorreTo.Shell.CommandButton

End Class
