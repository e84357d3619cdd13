<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeploymentProcessExport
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
        Me.pgExportingItems = New System.Windows.Forms.ProgressBar
        Me.bwProcessing = New System.ComponentModel.BackgroundWorker
        Me.bwHistory = New System.ComponentModel.BackgroundWorker
        Me.bwComplete = New System.ComponentModel.BackgroundWorker
        Me.SuspendLayout()
        '
        'lblStatusText
        '
        Me.lblStatusText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatusText.Location = New System.Drawing.Point(3, 48)
        Me.lblStatusText.Name = "lblStatusText"
        Me.lblStatusText.Size = New System.Drawing.Size(461, 53)
        Me.lblStatusText.TabIndex = 1
        Me.lblStatusText.Text = "Exporting Items..."
        '
        'pgExportingItems
        '
        Me.pgExportingItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgExportingItems.Location = New System.Drawing.Point(3, 3)
        Me.pgExportingItems.MarqueeAnimationSpeed = 10
        Me.pgExportingItems.Name = "pgExportingItems"
        Me.pgExportingItems.Size = New System.Drawing.Size(461, 33)
        Me.pgExportingItems.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pgExportingItems.TabIndex = 0
        '
        'bwProcessing
        '
        Me.bwProcessing.WorkerSupportsCancellation = True
        '
        'bwHistory
        '
        Me.bwHistory.WorkerSupportsCancellation = True
        '
        'bwComplete
        '
        Me.bwComplete.WorkerSupportsCancellation = True
        '
        'DeploymentProcessExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblStatusText)
        Me.Controls.Add(Me.pgExportingItems)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DeploymentProcessExport"
        Me.Size = New System.Drawing.Size(467, 120)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblStatusText As System.Windows.Forms.Label
    Friend WithEvents pgExportingItems As System.Windows.Forms.ProgressBar
    Friend WithEvents bwProcessing As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwHistory As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwComplete As System.ComponentModel.BackgroundWorker

End Class
