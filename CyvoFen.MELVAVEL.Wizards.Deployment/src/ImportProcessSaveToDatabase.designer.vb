<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportProcessSaveToDatabase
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
        Me.lblStatusText = New System.Windows.Forms.Label
        Me.pgImportingItems = New System.Windows.Forms.ProgressBar
        Me.bwSave = New System.ComponentModel.BackgroundWorker
        Me.SuspendLayout()
        '
        'lblStatusText
        '
        Me.lblStatusText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatusText.Location = New System.Drawing.Point(3, 48)
        Me.lblStatusText.Name = "lblStatusText"
        Me.lblStatusText.Size = New System.Drawing.Size(461, 53)
        Me.lblStatusText.TabIndex = 3
        Me.lblStatusText.Text = "Saving Items..."
        '
        'pgImportingItems
        '
        Me.pgImportingItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgImportingItems.Location = New System.Drawing.Point(3, 3)
        Me.pgImportingItems.MarqueeAnimationSpeed = 10
        Me.pgImportingItems.Name = "pgImportingItems"
        Me.pgImportingItems.Size = New System.Drawing.Size(461, 33)
        Me.pgImportingItems.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pgImportingItems.TabIndex = 2
        '
        'bwSave
        '
        '
        'ImportProcessSaveToDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblStatusText)
        Me.Controls.Add(Me.pgImportingItems)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ImportProcessSaveToDatabase"
        Me.Size = New System.Drawing.Size(467, 101)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblStatusText As System.Windows.Forms.Label
    Friend WithEvents pgImportingItems As System.Windows.Forms.ProgressBar
    Friend WithEvents bwSave As System.ComponentModel.BackgroundWorker

End Class
