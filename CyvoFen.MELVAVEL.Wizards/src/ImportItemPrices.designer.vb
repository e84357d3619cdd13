<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportItemPrices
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportItemPrices))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.dgvItemPrices = New System.Windows.Forms.DataGridView()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.cmbPriceTiers = New System.Windows.Forms.ComboBox()
        Me.lblPriceTiers = New System.Windows.Forms.Label()
        Me.lblResults = New System.Windows.Forms.Label()
        Me.lblTitleText = New System.Windows.Forms.Label()
        Me.pnlFooterSection = New System.Windows.Forms.Panel()
        Me.pnlFooterButtonArea = New System.Windows.Forms.Panel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.pnlHeaderSection = New System.Windows.Forms.Panel()
        Me.pnlWizardTitlePlaceHolder = New System.Windows.Forms.Panel()
        Me.lblHeaderText = New System.Windows.Forms.Label()
        Me.pnlWizardIconImagePlaceHolder = New System.Windows.Forms.Panel()
        Me.pctHeaderImage = New System.Windows.Forms.PictureBox()
        Me.bwTask = New System.ComponentModel.BackgroundWorker()
        Me.lblLoadingPriceData = New System.Windows.Forms.Label()
        Me.bwSaveImportData = New System.ComponentModel.BackgroundWorker()
        CType(Me.dgvItemPrices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooterSection.SuspendLayout()
        Me.pnlFooterButtonArea.SuspendLayout()
        Me.pnlHeaderSection.SuspendLayout()
        Me.pnlWizardTitlePlaceHolder.SuspendLayout()
        Me.pnlWizardIconImagePlaceHolder.SuspendLayout()
        CType(Me.pctHeaderImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Enabled = False
        Me.OK_Button.Location = New System.Drawing.Point(606, 9)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(81, 28)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'dgvItemPrices
        '
        Me.dgvItemPrices.AllowUserToAddRows = False
        Me.dgvItemPrices.AllowUserToDeleteRows = False
        Me.dgvItemPrices.AllowUserToResizeColumns = False
        Me.dgvItemPrices.AllowUserToResizeRows = False
        Me.dgvItemPrices.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvItemPrices.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvItemPrices.BackgroundColor = System.Drawing.Color.White
        Me.dgvItemPrices.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvItemPrices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItemPrices.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvItemPrices.Location = New System.Drawing.Point(36, 142)
        Me.dgvItemPrices.Name = "dgvItemPrices"
        Me.dgvItemPrices.RowHeadersVisible = False
        Me.dgvItemPrices.Size = New System.Drawing.Size(763, 287)
        Me.dgvItemPrices.TabIndex = 4
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.AutoSize = True
        Me.lblErrorMessage.BackColor = System.Drawing.SystemColors.Window
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(36, 461)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(82, 13)
        Me.lblErrorMessage.TabIndex = 7
        Me.lblErrorMessage.Text = "lblErrorMessage"
        '
        'cmbPriceTiers
        '
        Me.cmbPriceTiers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPriceTiers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriceTiers.FormattingEnabled = True
        Me.cmbPriceTiers.Location = New System.Drawing.Point(36, 115)
        Me.cmbPriceTiers.Name = "cmbPriceTiers"
        Me.cmbPriceTiers.Size = New System.Drawing.Size(763, 21)
        Me.cmbPriceTiers.TabIndex = 8
        '
        'lblPriceTiers
        '
        Me.lblPriceTiers.AutoSize = True
        Me.lblPriceTiers.Location = New System.Drawing.Point(37, 99)
        Me.lblPriceTiers.Name = "lblPriceTiers"
        Me.lblPriceTiers.Size = New System.Drawing.Size(57, 13)
        Me.lblPriceTiers.TabIndex = 9
        Me.lblPriceTiers.Text = "Price Tiers"
        '
        'lblResults
        '
        Me.lblResults.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblResults.AutoSize = True
        Me.lblResults.BackColor = System.Drawing.SystemColors.Window
        Me.lblResults.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults.Location = New System.Drawing.Point(36, 432)
        Me.lblResults.Name = "lblResults"
        Me.lblResults.Size = New System.Drawing.Size(61, 15)
        Me.lblResults.TabIndex = 10
        Me.lblResults.Text = "lblResults"
        Me.lblResults.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitleText
        '
        Me.lblTitleText.AutoSize = True
        Me.lblTitleText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitleText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.lblTitleText.Location = New System.Drawing.Point(36, 55)
        Me.lblTitleText.Name = "lblTitleText"
        Me.lblTitleText.Size = New System.Drawing.Size(143, 20)
        Me.lblTitleText.TabIndex = 11
        Me.lblTitleText.Text = "Review Item Prices"
        Me.lblTitleText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlFooterSection
        '
        Me.pnlFooterSection.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlFooterSection.Controls.Add(Me.pnlFooterButtonArea)
        Me.pnlFooterSection.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooterSection.Location = New System.Drawing.Point(0, 536)
        Me.pnlFooterSection.Name = "pnlFooterSection"
        Me.pnlFooterSection.Size = New System.Drawing.Size(826, 40)
        Me.pnlFooterSection.TabIndex = 12
        '
        'pnlFooterButtonArea
        '
        Me.pnlFooterButtonArea.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFooterButtonArea.BackColor = System.Drawing.Color.Transparent
        Me.pnlFooterButtonArea.Controls.Add(Me.Cancel_Button)
        Me.pnlFooterButtonArea.Controls.Add(Me.OK_Button)
        Me.pnlFooterButtonArea.Location = New System.Drawing.Point(38, 0)
        Me.pnlFooterButtonArea.Name = "pnlFooterButtonArea"
        Me.pnlFooterButtonArea.Size = New System.Drawing.Size(777, 40)
        Me.pnlFooterButtonArea.TabIndex = 4
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.Location = New System.Drawing.Point(693, 9)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(81, 28)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'pnlHeaderSection
        '
        Me.pnlHeaderSection.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlHeaderSection.Controls.Add(Me.pnlWizardTitlePlaceHolder)
        Me.pnlHeaderSection.Controls.Add(Me.pnlWizardIconImagePlaceHolder)
        Me.pnlHeaderSection.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeaderSection.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeaderSection.Name = "pnlHeaderSection"
        Me.pnlHeaderSection.Size = New System.Drawing.Size(826, 41)
        Me.pnlHeaderSection.TabIndex = 13
        '
        'pnlWizardTitlePlaceHolder
        '
        Me.pnlWizardTitlePlaceHolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlWizardTitlePlaceHolder.BackColor = System.Drawing.Color.Transparent
        Me.pnlWizardTitlePlaceHolder.Controls.Add(Me.lblHeaderText)
        Me.pnlWizardTitlePlaceHolder.Location = New System.Drawing.Point(76, 11)
        Me.pnlWizardTitlePlaceHolder.Name = "pnlWizardTitlePlaceHolder"
        Me.pnlWizardTitlePlaceHolder.Size = New System.Drawing.Size(723, 16)
        Me.pnlWizardTitlePlaceHolder.TabIndex = 2
        '
        'lblHeaderText
        '
        Me.lblHeaderText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHeaderText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.lblHeaderText.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderText.Name = "lblHeaderText"
        Me.lblHeaderText.Size = New System.Drawing.Size(723, 16)
        Me.lblHeaderText.TabIndex = 0
        Me.lblHeaderText.Text = "Import Item Prices"
        Me.lblHeaderText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlWizardIconImagePlaceHolder
        '
        Me.pnlWizardIconImagePlaceHolder.BackColor = System.Drawing.Color.Transparent
        Me.pnlWizardIconImagePlaceHolder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlWizardIconImagePlaceHolder.Controls.Add(Me.pctHeaderImage)
        Me.pnlWizardIconImagePlaceHolder.Location = New System.Drawing.Point(36, 11)
        Me.pnlWizardIconImagePlaceHolder.Name = "pnlWizardIconImagePlaceHolder"
        Me.pnlWizardIconImagePlaceHolder.Size = New System.Drawing.Size(16, 16)
        Me.pnlWizardIconImagePlaceHolder.TabIndex = 1
        '
        'pctHeaderImage
        '
        Me.pctHeaderImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pctHeaderImage.Image = CType(resources.GetObject("pctHeaderImage.Image"), System.Drawing.Image)
        Me.pctHeaderImage.Location = New System.Drawing.Point(0, 0)
        Me.pctHeaderImage.Name = "pctHeaderImage"
        Me.pctHeaderImage.Size = New System.Drawing.Size(16, 16)
        Me.pctHeaderImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctHeaderImage.TabIndex = 10
        Me.pctHeaderImage.TabStop = False
        '
        'bwTask
        '
        Me.bwTask.WorkerReportsProgress = True
        Me.bwTask.WorkerSupportsCancellation = True
        '
        'lblLoadingPriceData
        '
        Me.lblLoadingPriceData.AutoSize = True
        Me.lblLoadingPriceData.ForeColor = System.Drawing.Color.Red
        Me.lblLoadingPriceData.Location = New System.Drawing.Point(37, 155)
        Me.lblLoadingPriceData.Name = "lblLoadingPriceData"
        Me.lblLoadingPriceData.Size = New System.Drawing.Size(102, 13)
        Me.lblLoadingPriceData.TabIndex = 23
        Me.lblLoadingPriceData.Text = "lblLoadingPriceData"
        '
        'bwSaveImportData
        '
        Me.bwSaveImportData.WorkerReportsProgress = True
        Me.bwSaveImportData.WorkerSupportsCancellation = True
        '
        'ImportItemPrices
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(826, 576)
        Me.Controls.Add(Me.lblLoadingPriceData)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.pnlHeaderSection)
        Me.Controls.Add(Me.pnlFooterSection)
        Me.Controls.Add(Me.lblTitleText)
        Me.Controls.Add(Me.lblResults)
        Me.Controls.Add(Me.cmbPriceTiers)
        Me.Controls.Add(Me.dgvItemPrices)
        Me.Controls.Add(Me.lblPriceTiers)
        Me.Name = "ImportItemPrices"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.dgvItemPrices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooterSection.ResumeLayout(False)
        Me.pnlFooterButtonArea.ResumeLayout(False)
        Me.pnlHeaderSection.ResumeLayout(False)
        Me.pnlWizardTitlePlaceHolder.ResumeLayout(False)
        Me.pnlWizardIconImagePlaceHolder.ResumeLayout(False)
        CType(Me.pctHeaderImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents dgvItemPrices As System.Windows.Forms.DataGridView
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents cmbPriceTiers As System.Windows.Forms.ComboBox
    Friend WithEvents lblPriceTiers As System.Windows.Forms.Label
    Friend WithEvents lblResults As System.Windows.Forms.Label
    Friend WithEvents lblTitleText As System.Windows.Forms.Label
    Friend WithEvents pnlFooterSection As System.Windows.Forms.Panel
    Friend WithEvents pnlFooterButtonArea As System.Windows.Forms.Panel
    Friend WithEvents pnlHeaderSection As System.Windows.Forms.Panel
    Friend WithEvents pnlWizardTitlePlaceHolder As System.Windows.Forms.Panel
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label
    Friend WithEvents pnlWizardIconImagePlaceHolder As System.Windows.Forms.Panel
    Friend WithEvents pctHeaderImage As System.Windows.Forms.PictureBox
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents bwTask As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblLoadingPriceData As System.Windows.Forms.Label
    Friend WithEvents bwSaveImportData As System.ComponentModel.BackgroundWorker

End Class
