<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScreenSelectAction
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
        Me.linkWhatAreScreens = New System.Windows.Forms.LinkLabel()
        Me.cmdManageScreen = New TorreTo.Shell.CommandButton()
        Me.cmdAddScreen = New TorreTo.Shell.CommandButton()
        Me.cmdDesignScreen = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'linkWhatAreScreens
        '
        Me.linkWhatAreScreens.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatAreScreens.Location = New System.Drawing.Point(0, 211)
        Me.linkWhatAreScreens.Name = "linkWhatAreScreens"
        Me.linkWhatAreScreens.Size = New System.Drawing.Size(467, 15)
        Me.linkWhatAreScreens.TabIndex = 3
        Me.linkWhatAreScreens.TabStop = True
        Me.linkWhatAreScreens.Text = "What are screens?"
        Me.linkWhatAreScreens.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdManageScreen
        '
        Me.cmdManageScreen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageScreen.BackColor = System.Drawing.Color.White
        Me.cmdManageScreen.ClickImage = Nothing
        Me.cmdManageScreen.Description = "Change the settings of an order screen. Turn an order screen on or off."
        Me.cmdManageScreen.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageScreen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageScreen.Image = Nothing
        Me.cmdManageScreen.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageScreen.Name = "cmdManageScreen"
        Me.cmdManageScreen.Size = New System.Drawing.Size(461, 64)
        Me.cmdManageScreen.StretchToFit = True
        Me.cmdManageScreen.TabIndex = 1
        Me.cmdManageScreen.Text = "Manage a screen"
        '
        'cmdAddScreen
        '
        Me.cmdAddScreen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddScreen.BackColor = System.Drawing.Color.White
        Me.cmdAddScreen.ClickImage = Nothing
        Me.cmdAddScreen.Description = "Create and set up a new order screen."
        Me.cmdAddScreen.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddScreen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddScreen.Image = Nothing
        Me.cmdAddScreen.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddScreen.Name = "cmdAddScreen"
        Me.cmdAddScreen.Size = New System.Drawing.Size(461, 64)
        Me.cmdAddScreen.StretchToFit = True
        Me.cmdAddScreen.TabIndex = 0
        Me.cmdAddScreen.Text = "Add a screen"
        '
        'cmdDesignScreen
        '
        Me.cmdDesignScreen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDesignScreen.BackColor = System.Drawing.Color.White
        Me.cmdDesignScreen.ClickImage = Nothing
        Me.cmdDesignScreen.Description = "Add or modify the buttons on an order screen."
        Me.cmdDesignScreen.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdDesignScreen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdDesignScreen.Image = Nothing
        Me.cmdDesignScreen.Location = New System.Drawing.Point(3, 143)
        Me.cmdDesignScreen.Name = "cmdDesignScreen"
        Me.cmdDesignScreen.Size = New System.Drawing.Size(461, 64)
        Me.cmdDesignScreen.StretchToFit = True
        Me.cmdDesignScreen.TabIndex = 2
        Me.cmdDesignScreen.Text = "Design a screen"
        '
        'ScreenSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdDesignScreen)
        Me.Controls.Add(Me.linkWhatAreScreens)
        Me.Controls.Add(Me.cmdManageScreen)
        Me.Controls.Add(Me.cmdAddScreen)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ScreenSelectAction"
        Me.Size = New System.Drawing.Size(467, 226)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents linkWhatAreScreens As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdManageScreen As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAddScreen As TorreTo.Shell.CommandButton
    Friend WithEvents cmdDesignScreen As TorreTo.Shell.CommandButton

End Class
