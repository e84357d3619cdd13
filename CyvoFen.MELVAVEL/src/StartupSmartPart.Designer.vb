<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StartupSmartPart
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
        Me.imlTaskImages = New System.Windows.Forms.ImageList(Me.components)
        Me.ckShowAtStartup = New System.Windows.Forms.CheckBox
        Me.lvTasks = New VistaListView
        Me.SuspendLayout()
        '
        'imlTaskImages
        '
        Me.imlTaskImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imlTaskImages.ImageSize = New System.Drawing.Size(48, 48)
        Me.imlTaskImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'ckShowAtStartup
        '
        Me.ckShowAtStartup.AutoSize = True
        Me.ckShowAtStartup.BackColor = System.Drawing.Color.Transparent
        Me.ckShowAtStartup.Checked = True
        Me.ckShowAtStartup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckShowAtStartup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ckShowAtStartup.Location = New System.Drawing.Point(0, 418)
        Me.ckShowAtStartup.Name = "ckShowAtStartup"
        Me.ckShowAtStartup.Padding = New System.Windows.Forms.Padding(5)
        Me.ckShowAtStartup.Size = New System.Drawing.Size(707, 27)
        Me.ckShowAtStartup.TabIndex = 1
        Me.ckShowAtStartup.Text = "Show this task list on startup"
        Me.ckShowAtStartup.UseVisualStyleBackColor = False
        '
        'lvTasks
        '
        Me.lvTasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvTasks.FullRowSelect = True
        Me.lvTasks.GridLines = True
        Me.lvTasks.LargeImageList = Me.imlTaskImages
        Me.lvTasks.Location = New System.Drawing.Point(0, 0)
        Me.lvTasks.MultiSelect = False
        Me.lvTasks.Name = "lvTasks"
        Me.lvTasks.Size = New System.Drawing.Size(707, 418)
        Me.lvTasks.SmallImageList = Me.imlTaskImages
        Me.lvTasks.TabIndex = 0
        Me.lvTasks.UseCompatibleStateImageBehavior = False
        Me.lvTasks.View = System.Windows.Forms.View.Tile
        '
        'StartupSmartPart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lvTasks)
        Me.Controls.Add(Me.ckShowAtStartup)
        Me.Name = "StartupSmartPart"
        Me.Size = New System.Drawing.Size(707, 445)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvTasks As CyvoFen.MELVAVEL.VistaListView
    Protected WithEvents imlTaskImages As System.Windows.Forms.ImageList
    Friend WithEvents ckShowAtStartup As System.Windows.Forms.CheckBox

End Class
