<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrorReportDialog
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErrorReportDialog))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.pnlContent = New System.Windows.Forms.Panel
        Me.ckDisableAutoLogon = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtErrorDetails = New System.Windows.Forms.TextBox
        Me.ckRestartApplication = New System.Windows.Forms.CheckBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblHeaderText = New System.Windows.Forms.Label
        Me.lblHeaderTitle = New System.Windows.Forms.Label
        Me.pgSendingData = New System.Windows.Forms.ProgressBar
        Me.bwSubmitError = New System.ComponentModel.BackgroundWorker
        Me.lblLineMe = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlContent.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(616, 354)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Yes"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "No"
        '
        'pnlContent
        '
        Me.pnlContent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContent.BackColor = System.Drawing.Color.White
        Me.pnlContent.Controls.Add(Me.ckDisableAutoLogon)
        Me.pnlContent.Controls.Add(Me.Label1)
        Me.pnlContent.Controls.Add(Me.txtErrorDetails)
        Me.pnlContent.Controls.Add(Me.ckRestartApplication)
        Me.pnlContent.Controls.Add(Me.PictureBox1)
        Me.pnlContent.Controls.Add(Me.lblHeaderText)
        Me.pnlContent.Controls.Add(Me.lblHeaderTitle)
        Me.pnlContent.Location = New System.Drawing.Point(0, 0)
        Me.pnlContent.Name = "pnlContent"
        Me.pnlContent.Size = New System.Drawing.Size(771, 348)
        Me.pnlContent.TabIndex = 1
        '
        'ckDisableAutoLogon
        '
        Me.ckDisableAutoLogon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckDisableAutoLogon.Location = New System.Drawing.Point(616, 317)
        Me.ckDisableAutoLogon.Name = "ckDisableAutoLogon"
        Me.ckDisableAutoLogon.Size = New System.Drawing.Size(140, 17)
        Me.ckDisableAutoLogon.TabIndex = 8
        Me.ckDisableAutoLogon.Text = "Disable Auto Logon"
        Me.ckDisableAutoLogon.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(69, 107)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Details"
        '
        'txtErrorDetails
        '
        Me.txtErrorDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtErrorDetails.Location = New System.Drawing.Point(72, 126)
        Me.txtErrorDetails.Multiline = True
        Me.txtErrorDetails.Name = "txtErrorDetails"
        Me.txtErrorDetails.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtErrorDetails.Size = New System.Drawing.Size(684, 177)
        Me.txtErrorDetails.TabIndex = 6
        Me.txtErrorDetails.WordWrap = False
        '
        'ckRestartApplication
        '
        Me.ckRestartApplication.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckRestartApplication.Checked = True
        Me.ckRestartApplication.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckRestartApplication.Location = New System.Drawing.Point(72, 317)
        Me.ckRestartApplication.Name = "ckRestartApplication"
        Me.ckRestartApplication.Size = New System.Drawing.Size(537, 17)
        Me.ckRestartApplication.TabIndex = 5
        Me.ckRestartApplication.Text = "Restart CyvoFen Desktop"
        Me.ckRestartApplication.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(41, 42)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'lblHeaderText
        '
        Me.lblHeaderText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeaderText.Location = New System.Drawing.Point(69, 38)
        Me.lblHeaderText.Name = "lblHeaderText"
        Me.lblHeaderText.Size = New System.Drawing.Size(687, 69)
        Me.lblHeaderText.TabIndex = 1
        Me.lblHeaderText.Text = resources.GetString("lblHeaderText.Text")
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblHeaderTitle.Location = New System.Drawing.Point(69, 8)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(689, 22)
        Me.lblHeaderTitle.TabIndex = 0
        Me.lblHeaderTitle.Text = "Application Error Report"
        '
        'pgSendingData
        '
        Me.pgSendingData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgSendingData.Location = New System.Drawing.Point(10, 357)
        Me.pgSendingData.MarqueeAnimationSpeed = 20
        Me.pgSendingData.Name = "pgSendingData"
        Me.pgSendingData.Size = New System.Drawing.Size(599, 23)
        Me.pgSendingData.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pgSendingData.TabIndex = 2
        Me.pgSendingData.Visible = False
        '
        'bwSubmitError
        '
        '
        'lblLineMe
        '
        Me.lblLineMe.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.lblLineMe.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLineMe.Location = New System.Drawing.Point(0, 0)
        Me.lblLineMe.Name = "lblLineMe"
        Me.lblLineMe.Size = New System.Drawing.Size(774, 1)
        Me.lblLineMe.TabIndex = 3
        '
        'ErrorReportDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(774, 395)
        Me.Controls.Add(Me.lblLineMe)
        Me.Controls.Add(Me.pgSendingData)
        Me.Controls.Add(Me.pnlContent)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ErrorReportDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Error Report"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.pnlContent.ResumeLayout(False)
        Me.pnlContent.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents pnlContent As System.Windows.Forms.Panel
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label
    Friend WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Friend WithEvents pgSendingData As System.Windows.Forms.ProgressBar
    Friend WithEvents bwSubmitError As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblLineMe As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ckRestartApplication As System.Windows.Forms.CheckBox
    Friend WithEvents txtErrorDetails As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ckDisableAutoLogon As System.Windows.Forms.CheckBox

End Class
