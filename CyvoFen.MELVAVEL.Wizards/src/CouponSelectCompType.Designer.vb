<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class CouponSelectCompType
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'UserControl1 overrides dispose to clean up the component list.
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
        Me.cmdLinkToDiscount = New TorreTo.Shell.CommandButton
        Me.cmd100Percent = New TorreTo.Shell.CommandButton
        Me.cmdOpenDollarReportAsDiscount = New TorreTo.Shell.CommandButton
        Me.cmdOpenDollarMaxAmount = New TorreTo.Shell.CommandButton
        Me.cmdSetPercentReportAsDiscount = New TorreTo.Shell.CommandButton
        Me.cmdSetPercentMaxAmount = New TorreTo.Shell.CommandButton
        Me.cmdOpenPercentMaxAmount = New TorreTo.Shell.CommandButton
        Me.SingleItem = New TorreTo.Shell.CommandButton
        Me.cmdSetPercentWithQualifiers = New TorreTo.Shell.CommandButton
        Me.SuspendLayout
        '
        'cmdLinkToDiscount
        '
        Me.cmdLinkToDiscount.BackColor = System.Drawing.Color.White
        Me.cmdLinkToDiscount.ClickImage = Nothing
        Me.cmdLinkToDiscount.Description = "This will link to one of the fifteen POSitouch discounts"
        Me.cmdLinkToDiscount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!)
        Me.cmdLinkToDiscount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdLinkToDiscount.Image = Nothing
        Me.cmdLinkToDiscount.Location = New System.Drawing.Point(3, 280)
        Me.cmdLinkToDiscount.MinimumSize = New System.Drawing.Size(361, 64)
        Me.cmdLinkToDiscount.Name = "cmdLinkToDiscount"
        Me.cmdLinkToDiscount.Size = New System.Drawing.Size(361, 64)
        Me.cmdLinkToDiscount.TabIndex = 6
        Me.cmdLinkToDiscount.Text = "Link to a general discount"
        '
        'cmd100Percent
        '
        Me.cmd100Percent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd100Percent.BackColor = System.Drawing.Color.White
        Me.cmd100Percent.ClickImage = Nothing
        Me.cmd100Percent.Description = "This will discount 100% of items that qualify. You can setup qualifiers by discou"& _
            "nt"
        Me.cmd100Percent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!)
        Me.cmd100Percent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmd100Percent.Image = Nothing
        Me.cmd100Percent.Location = New System.Drawing.Point(3, 0)
        Me.cmd100Percent.Name = "cmd100Percent"
        Me.cmd100Percent.Size = New System.Drawing.Size(727, 64)
        Me.cmd100Percent.StretchToFit = true
        Me.cmd100Percent.TabIndex = 0
        Me.cmd100Percent.Text = "100% of qualified items"
        '
        'cmdOpenDollarReportAsDiscount
        '
        Me.cmdOpenDollarReportAsDiscount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cmdOpenDollarReportAsDiscount.BackColor = System.Drawing.Color.White
        Me.cmdOpenDollarReportAsDiscount.ClickImage = Nothing
        Me.cmdOpenDollarReportAsDiscount.Description = "Set qualifiers by discount"
        Me.cmdOpenDollarReportAsDiscount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!)
        Me.cmdOpenDollarReportAsDiscount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdOpenDollarReportAsDiscount.Image = Nothing
        Me.cmdOpenDollarReportAsDiscount.Location = New System.Drawing.Point(370, 70)
        Me.cmdOpenDollarReportAsDiscount.Name = "cmdOpenDollarReportAsDiscount"
        Me.cmdOpenDollarReportAsDiscount.Size = New System.Drawing.Size(361, 64)
        Me.cmdOpenDollarReportAsDiscount.TabIndex = 2
        Me.cmdOpenDollarReportAsDiscount.Text = "Open dollar that can report as discount"
        '
        'cmdOpenDollarMaxAmount
        '
        Me.cmdOpenDollarMaxAmount.BackColor = System.Drawing.Color.White
        Me.cmdOpenDollarMaxAmount.ClickImage = Nothing
        Me.cmdOpenDollarMaxAmount.Description = "Set the maximum amount and qualifiers by discount <br>Suported in POSitouch 5.35 a"& _
            "nd above"
        Me.cmdOpenDollarMaxAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!)
        Me.cmdOpenDollarMaxAmount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdOpenDollarMaxAmount.Image = Nothing
        Me.cmdOpenDollarMaxAmount.Location = New System.Drawing.Point(3, 70)
        Me.cmdOpenDollarMaxAmount.Name = "cmdOpenDollarMaxAmount"
        Me.cmdOpenDollarMaxAmount.Size = New System.Drawing.Size(361, 64)
        Me.cmdOpenDollarMaxAmount.TabIndex = 1
        Me.cmdOpenDollarMaxAmount.Text = "Open dollar to a maximum amount"
        '
        'cmdSetPercentReportAsDiscount
        '
        Me.cmdSetPercentReportAsDiscount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cmdSetPercentReportAsDiscount.BackColor = System.Drawing.Color.White
        Me.cmdSetPercentReportAsDiscount.ClickImage = Nothing
        Me.cmdSetPercentReportAsDiscount.Description = "Set qualifiers by discount"
        Me.cmdSetPercentReportAsDiscount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!)
        Me.cmdSetPercentReportAsDiscount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSetPercentReportAsDiscount.Image = Nothing
        Me.cmdSetPercentReportAsDiscount.Location = New System.Drawing.Point(370, 140)
        Me.cmdSetPercentReportAsDiscount.Name = "cmdSetPercentReportAsDiscount"
        Me.cmdSetPercentReportAsDiscount.Size = New System.Drawing.Size(361, 64)
        Me.cmdSetPercentReportAsDiscount.TabIndex = 4
        Me.cmdSetPercentReportAsDiscount.Text = "Fixed percent that can report as discount"
        '
        'cmdSetPercentMaxAmount
        '
        Me.cmdSetPercentMaxAmount.BackColor = System.Drawing.Color.White
        Me.cmdSetPercentMaxAmount.ClickImage = Nothing
        Me.cmdSetPercentMaxAmount.Description = "Set the maximum amount and qualifiers by discount"
        Me.cmdSetPercentMaxAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!)
        Me.cmdSetPercentMaxAmount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSetPercentMaxAmount.Image = Nothing
        Me.cmdSetPercentMaxAmount.Location = New System.Drawing.Point(3, 140)
        Me.cmdSetPercentMaxAmount.Name = "cmdSetPercentMaxAmount"
        Me.cmdSetPercentMaxAmount.Size = New System.Drawing.Size(361, 64)
        Me.cmdSetPercentMaxAmount.TabIndex = 3
        Me.cmdSetPercentMaxAmount.Text = "Fixed percent to a maximum amount"
        '
        'cmdOpenPercentMaxAmount
        '
        Me.cmdOpenPercentMaxAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cmdOpenPercentMaxAmount.BackColor = System.Drawing.Color.White
        Me.cmdOpenPercentMaxAmount.ClickImage = Nothing
        Me.cmdOpenPercentMaxAmount.Description = "Set the maximum amount and qualifiers by discount"
        Me.cmdOpenPercentMaxAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!)
        Me.cmdOpenPercentMaxAmount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdOpenPercentMaxAmount.Image = Nothing
        Me.cmdOpenPercentMaxAmount.Location = New System.Drawing.Point(370, 210)
        Me.cmdOpenPercentMaxAmount.Name = "cmdOpenPercentMaxAmount"
        Me.cmdOpenPercentMaxAmount.Size = New System.Drawing.Size(361, 64)
        Me.cmdOpenPercentMaxAmount.TabIndex = 5
        Me.cmdOpenPercentMaxAmount.Text = "Open percent to a maximum amount"
        '
        'SingleItem
        '
        Me.SingleItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.SingleItem.BackColor = System.Drawing.Color.White
        Me.SingleItem.ClickImage = Nothing
        Me.SingleItem.Description = "Set qualifiers by discount"
        Me.SingleItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!)
        Me.SingleItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.SingleItem.Image = Nothing
        Me.SingleItem.Location = New System.Drawing.Point(370, 280)
        Me.SingleItem.Name = "SingleItem"
        Me.SingleItem.Size = New System.Drawing.Size(361, 64)
        Me.SingleItem.TabIndex = 7
        Me.SingleItem.Text = "Single item"
        '
        'cmdSetPercentWithQualifiers
        '
        Me.cmdSetPercentWithQualifiers.BackColor = System.Drawing.Color.White
        Me.cmdSetPercentWithQualifiers.ClickImage = Nothing
        Me.cmdSetPercentWithQualifiers.Description = "Set the maximum amount and qualifiers"
        Me.cmdSetPercentWithQualifiers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!)
        Me.cmdSetPercentWithQualifiers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSetPercentWithQualifiers.Image = Nothing
        Me.cmdSetPercentWithQualifiers.Location = New System.Drawing.Point(3, 210)
        Me.cmdSetPercentWithQualifiers.Name = "cmdSetPercentWithQualifiers"
        Me.cmdSetPercentWithQualifiers.Size = New System.Drawing.Size(361, 64)
        Me.cmdSetPercentWithQualifiers.TabIndex = 8
        Me.cmdSetPercentWithQualifiers.Text = "Fixed percent with screen qualifiers"
        '
        'CouponSelectCompType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 15!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdSetPercentWithQualifiers)
        Me.Controls.Add(Me.cmdOpenPercentMaxAmount)
        Me.Controls.Add(Me.cmdSetPercentReportAsDiscount)
        Me.Controls.Add(Me.cmdSetPercentMaxAmount)
        Me.Controls.Add(Me.cmdOpenDollarMaxAmount)
        Me.Controls.Add(Me.cmdOpenDollarReportAsDiscount)
        Me.Controls.Add(Me.cmd100Percent)
        Me.Controls.Add(Me.cmdLinkToDiscount)
        Me.Controls.Add(Me.SingleItem)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MinimumSize = New System.Drawing.Size(733, 360)
        Me.Name = "CouponSelectCompType"
        Me.Size = New System.Drawing.Size(733, 360)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents cmdLinkToDiscount As TorreTo.Shell.CommandButton
    Friend WithEvents cmd100Percent As TorreTo.Shell.CommandButton
    Friend WithEvents cmdOpenDollarReportAsDiscount As TorreTo.Shell.CommandButton
    Friend WithEvents cmdOpenDollarMaxAmount As TorreTo.Shell.CommandButton
    Friend WithEvents cmdSetPercentReportAsDiscount As TorreTo.Shell.CommandButton
    Friend WithEvents cmdSetPercentMaxAmount As TorreTo.Shell.CommandButton
    Friend WithEvents cmdOpenPercentMaxAmount As TorreTo.Shell.CommandButton
    Friend WithEvents SingleItem As TorreTo.Shell.CommandButton
    Friend WithEvents cmdSetPercentWithQualifiers As TorreTo.Shell.CommandButton
End Class
