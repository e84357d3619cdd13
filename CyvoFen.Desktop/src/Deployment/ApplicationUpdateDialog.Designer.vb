Namespace Deployment
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApplicationUpdateDialog
    Inherits DevComponents.DotNetBar.Office2007Form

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
        Me.tlpDialogButtons = New System.Windows.Forms.TableLayoutPanel
        Me.Cancel_Button = New DevComponents.DotNetBar.ButtonX
        Me.OK_Button = New DevComponents.DotNetBar.ButtonX
        Me.More_Button = New DevComponents.DotNetBar.ButtonX
        Me.pbStatus = New System.Windows.Forms.ProgressBar
        Me.lblUpdateStatus = New System.Windows.Forms.Label
        Me.wbUpdateNotes = New System.Windows.Forms.WebBrowser
        Me.lblMoreLine = New System.Windows.Forms.Label
        Me.tlpDialogButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpDialogButtons
        '
        Me.tlpDialogButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpDialogButtons.ColumnCount = 2
        Me.tlpDialogButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpDialogButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpDialogButtons.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.tlpDialogButtons.Controls.Add(Me.OK_Button, 0, 0)
        Me.tlpDialogButtons.Location = New System.Drawing.Point(325, 95)
        Me.tlpDialogButtons.Name = "tlpDialogButtons"
        Me.tlpDialogButtons.RowCount = 1
        Me.tlpDialogButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDialogButtons.Size = New System.Drawing.Size(168, 33)
        Me.tlpDialogButtons.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(87, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(78, 27)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(78, 27)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'More_Button
        '
        Me.More_Button.Enabled = False
        Me.More_Button.Location = New System.Drawing.Point(12, 98)
        Me.More_Button.Name = "More_Button"
        Me.More_Button.Size = New System.Drawing.Size(77, 27)
        Me.More_Button.TabIndex = 5
        Me.More_Button.Text = "More"
        '
        'pbStatus
        '
        Me.pbStatus.Location = New System.Drawing.Point(12, 53)
        Me.pbStatus.Name = "pbStatus"
        Me.pbStatus.Size = New System.Drawing.Size(481, 27)
        Me.pbStatus.TabIndex = 1
        '
        'lblUpdateStatus
        '
        Me.lblUpdateStatus.Location = New System.Drawing.Point(12, 10)
        Me.lblUpdateStatus.Name = "lblUpdateStatus"
        Me.lblUpdateStatus.Size = New System.Drawing.Size(481, 39)
        Me.lblUpdateStatus.TabIndex = 2
        '
        'wbUpdateNotes
        '
        Me.wbUpdateNotes.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.wbUpdateNotes.Location = New System.Drawing.Point(0, -158)
        Me.wbUpdateNotes.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbUpdateNotes.Name = "wbUpdateNotes"
        Me.wbUpdateNotes.Size = New System.Drawing.Size(507, 300)
        Me.wbUpdateNotes.TabIndex = 3
        Me.wbUpdateNotes.Visible = False
        '
        'lblMoreLine
        '
        Me.lblMoreLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(125, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.lblMoreLine.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblMoreLine.Location = New System.Drawing.Point(0, -159)
        Me.lblMoreLine.Name = "lblMoreLine"
        Me.lblMoreLine.Size = New System.Drawing.Size(507, 1)
        Me.lblMoreLine.TabIndex = 4
        Me.lblMoreLine.Visible = False
        '
        'ApplicationUpdateDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(507, 142)
        Me.Controls.Add(Me.More_Button)
        Me.Controls.Add(Me.lblMoreLine)
        Me.Controls.Add(Me.lblUpdateStatus)
        Me.Controls.Add(Me.pbStatus)
        Me.Controls.Add(Me.tlpDialogButtons)
        Me.Controls.Add(Me.wbUpdateNotes)
        Me.Font = New System.Drawing.Font(TorreTo.Shell.Fonts.Families("Segoe UI"), 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ApplicationUpdateDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Updating Application..."
        Me.tlpDialogButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpDialogButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Cancel_Button As DevComponents.DotNetBar.ButtonX
    Friend WithEvents More_Button As DevComponents.DotNetBar.ButtonX
    Friend WithEvents pbStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents lblUpdateStatus As System.Windows.Forms.Label
    Friend WithEvents wbUpdateNotes As System.Windows.Forms.WebBrowser
    Friend WithEvents lblMoreLine As System.Windows.Forms.Label

End Class
End Namespace
