<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MELVAVELOptions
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
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabGeneral = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkEnableItemTags = New System.Windows.Forms.CheckBox
        Me.chkLockDefaultPrepCategory = New System.Windows.Forms.CheckBox
        Me.chkExportCoversPre64x = New System.Windows.Forms.CheckBox
        Me.chkDisableButtonEditingFromScreenDesigner = New System.Windows.Forms.CheckBox
        Me.chkEnable150Screens = New System.Windows.Forms.CheckBox
        Me.chkIncludeNoTags = New System.Windows.Forms.CheckBox
        Me.chkEnableItemPriceImportExport = New System.Windows.Forms.CheckBox
        Me.ItemPriceChangeReasonButton = New System.Windows.Forms.Button
        Me.chkUseSitePrepCategoryMapping = New System.Windows.Forms.CheckBox
        Me.chkOptimizeModifierScreens = New System.Windows.Forms.CheckBox
        Me.chkEnableGlobalItemList = New System.Windows.Forms.CheckBox
        Me.TabEnhancedDeployment = New System.Windows.Forms.TabPage
        Me.gbiWAYIntegrationOptions = New System.Windows.Forms.GroupBox
        Me.btnSelectInstructionsFolder = New System.Windows.Forms.Button
        Me.btnSelectPayloadFolder = New System.Windows.Forms.Button
        Me.txtInstructionsFileFolderPath = New System.Windows.Forms.TextBox
        Me.lblInstructionsFileFolderPath = New System.Windows.Forms.Label
        Me.lblPayloadFileFolderPath = New System.Windows.Forms.Label
        Me.txtPayloadFileFolderPath = New System.Windows.Forms.TextBox
        Me.chkEnableiWayIntegration = New System.Windows.Forms.CheckBox
        Me.TabDeploymentHistory = New System.Windows.Forms.TabPage
        Me.gbDeploymentHistory = New System.Windows.Forms.GroupBox
        Me.lblDeploymentHistoryUrl = New System.Windows.Forms.Label
        Me.chkEnableDeploymentHistory = New System.Windows.Forms.CheckBox
        Me.txtDeploymentHistoryUrl = New System.Windows.Forms.TextBox
        Me.TabLandingPad = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkLPadUseLegacyExportPath = New System.Windows.Forms.CheckBox
        Me.rdoUseSQLServerAuthentication = New System.Windows.Forms.RadioButton
        Me.rdoUseWindowsAuthentication = New System.Windows.Forms.RadioButton
        Me.txtLPadSQLDatabaseName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtLPadSQLPassword = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtLPadSQLUserName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkLPadSQLEnabled = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtLPadSQLServerName = New System.Windows.Forms.TextBox
        Me.TabCommunications = New System.Windows.Forms.TabPage
        Me.gbCommunicationsServerOptions = New System.Windows.Forms.GroupBox
        Me.cmdLaunchJobManager = New System.Windows.Forms.Button
        Me.cmdTestNSCSURI = New System.Windows.Forms.Button
        Me.lblApplication = New System.Windows.Forms.Label
        Me.cmbApplication = New System.Windows.Forms.ComboBox
        Me.txtDIFSJobManagerURL = New System.Windows.Forms.TextBox
        Me.lblJobMgrURL = New System.Windows.Forms.Label
        Me.chkDIFSEnabled = New System.Windows.Forms.CheckBox
        Me.lblDIFSWSURI = New System.Windows.Forms.Label
        Me.txtDIFSWebServiceURI = New System.Windows.Forms.TextBox
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.chkUseReportingDiscountFieldsInCell = New System.Windows.Forms.CheckBox
        Me.TabControl.SuspendLayout()
        Me.TabGeneral.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabEnhancedDeployment.SuspendLayout()
        Me.gbiWAYIntegrationOptions.SuspendLayout()
        Me.TabDeploymentHistory.SuspendLayout()
        Me.gbDeploymentHistory.SuspendLayout()
        Me.TabLandingPad.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabCommunications.SuspendLayout()
        Me.gbCommunicationsServerOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabGeneral)
        Me.TabControl.Controls.Add(Me.TabEnhancedDeployment)
        Me.TabControl.Controls.Add(Me.TabDeploymentHistory)
        Me.TabControl.Controls.Add(Me.TabLandingPad)
        Me.TabControl.Controls.Add(Me.TabCommunications)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.Location = New System.Drawing.Point(6, 3)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(574, 414)
        Me.TabControl.TabIndex = 6
        '
        'TabGeneral
        '
        Me.TabGeneral.Controls.Add(Me.GroupBox2)
        Me.TabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGeneral.Size = New System.Drawing.Size(566, 388)
        Me.TabGeneral.TabIndex = 3
        Me.TabGeneral.Text = "General Settings"
        Me.TabGeneral.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkUseReportingDiscountFieldsInCell)
        Me.GroupBox2.Controls.Add(Me.chkEnableItemTags)
        Me.GroupBox2.Controls.Add(Me.chkLockDefaultPrepCategory)
        Me.GroupBox2.Controls.Add(Me.chkExportCoversPre64x)
        Me.GroupBox2.Controls.Add(Me.chkDisableButtonEditingFromScreenDesigner)
        Me.GroupBox2.Controls.Add(Me.chkEnable150Screens)
        Me.GroupBox2.Controls.Add(Me.chkIncludeNoTags)
        Me.GroupBox2.Controls.Add(Me.chkEnableItemPriceImportExport)
        Me.GroupBox2.Controls.Add(Me.ItemPriceChangeReasonButton)
        Me.GroupBox2.Controls.Add(Me.chkUseSitePrepCategoryMapping)
        Me.GroupBox2.Controls.Add(Me.chkOptimizeModifierScreens)
        Me.GroupBox2.Controls.Add(Me.chkEnableGlobalItemList)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(560, 382)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "General Settings"
        '
        'chkEnableItemTags
        '
        Me.chkEnableItemTags.AutoSize = True
        Me.chkEnableItemTags.Location = New System.Drawing.Point(22, 303)
        Me.chkEnableItemTags.Name = "chkEnableItemTags"
        Me.chkEnableItemTags.Size = New System.Drawing.Size(195, 17)
        Me.chkEnableItemTags.TabIndex = 21
        Me.chkEnableItemTags.Text = "Enable Item Tags (Requires re-start)"
        Me.chkEnableItemTags.UseVisualStyleBackColor = True
        '
        'chkLockDefaultPrepCategory
        '
        Me.chkLockDefaultPrepCategory.AutoSize = True
        Me.chkLockDefaultPrepCategory.Location = New System.Drawing.Point(22, 273)
        Me.chkLockDefaultPrepCategory.Name = "chkLockDefaultPrepCategory"
        Me.chkLockDefaultPrepCategory.Size = New System.Drawing.Size(324, 17)
        Me.chkLockDefaultPrepCategory.TabIndex = 20
        Me.chkLockDefaultPrepCategory.Text = "Lock the 'Default' prep category to prevent accidental changes"
        Me.chkLockDefaultPrepCategory.UseVisualStyleBackColor = True
        '
        'chkExportCoversPre64x
        '
        Me.chkExportCoversPre64x.AutoSize = True
        Me.chkExportCoversPre64x.Location = New System.Drawing.Point(22, 241)
        Me.chkExportCoversPre64x.Name = "chkExportCoversPre64x"
        Me.chkExportCoversPre64x.Size = New System.Drawing.Size(240, 17)
        Me.chkExportCoversPre64x.TabIndex = 19
        Me.chkExportCoversPre64x.Text = "Export covers for pre POSitouch version 6.4X"
        Me.chkExportCoversPre64x.UseVisualStyleBackColor = True
        '
        'chkDisableButtonEditingFromScreenDesigner
        '
        Me.chkDisableButtonEditingFromScreenDesigner.AutoSize = True
        Me.chkDisableButtonEditingFromScreenDesigner.Location = New System.Drawing.Point(22, 211)
        Me.chkDisableButtonEditingFromScreenDesigner.Name = "chkDisableButtonEditingFromScreenDesigner"
        Me.chkDisableButtonEditingFromScreenDesigner.Size = New System.Drawing.Size(247, 17)
        Me.chkDisableButtonEditingFromScreenDesigner.TabIndex = 18
        Me.chkDisableButtonEditingFromScreenDesigner.Text = "Disable button editing from the screen designer"
        Me.chkDisableButtonEditingFromScreenDesigner.UseVisualStyleBackColor = True
        '
        'chkEnable150Screens
        '
        Me.chkEnable150Screens.AutoSize = True
        Me.chkEnable150Screens.Location = New System.Drawing.Point(22, 181)
        Me.chkEnable150Screens.Name = "chkEnable150Screens"
        Me.chkEnable150Screens.Size = New System.Drawing.Size(135, 17)
        Me.chkEnable150Screens.TabIndex = 17
        Me.chkEnable150Screens.Text = "Enable 150 screen limit"
        Me.chkEnable150Screens.UseVisualStyleBackColor = True
        '
        'chkIncludeNoTags
        '
        Me.chkIncludeNoTags.AutoSize = True
        Me.chkIncludeNoTags.Location = New System.Drawing.Point(22, 151)
        Me.chkIncludeNoTags.Name = "chkIncludeNoTags"
        Me.chkIncludeNoTags.Size = New System.Drawing.Size(274, 17)
        Me.chkIncludeNoTags.TabIndex = 16
        Me.chkIncludeNoTags.Text = "Include 'N' and 0 option tags in deployment xml files  "
        Me.chkIncludeNoTags.UseVisualStyleBackColor = True
        '
        'chkEnableItemPriceImportExport
        '
        Me.chkEnableItemPriceImportExport.AutoSize = True
        Me.chkEnableItemPriceImportExport.Location = New System.Drawing.Point(22, 121)
        Me.chkEnableItemPriceImportExport.Name = "chkEnableItemPriceImportExport"
        Me.chkEnableItemPriceImportExport.Size = New System.Drawing.Size(182, 17)
        Me.chkEnableItemPriceImportExport.TabIndex = 15
        Me.chkEnableItemPriceImportExport.Text = "Enable Item Price Import / Export"
        Me.chkEnableItemPriceImportExport.UseVisualStyleBackColor = True
        '
        'ItemPriceChangeReasonButton
        '
        Me.ItemPriceChangeReasonButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ItemPriceChangeReasonButton.AutoSize = True
        Me.ItemPriceChangeReasonButton.Location = New System.Drawing.Point(368, 119)
        Me.ItemPriceChangeReasonButton.Name = "ItemPriceChangeReasonButton"
        Me.ItemPriceChangeReasonButton.Size = New System.Drawing.Size(183, 23)
        Me.ItemPriceChangeReasonButton.TabIndex = 14
        Me.ItemPriceChangeReasonButton.Text = "Setup Item Price Change Reasons "
        Me.ItemPriceChangeReasonButton.UseVisualStyleBackColor = True
        '
        'chkUseSitePrepCategoryMapping
        '
        Me.chkUseSitePrepCategoryMapping.AutoSize = True
        Me.chkUseSitePrepCategoryMapping.Enabled = False
        Me.chkUseSitePrepCategoryMapping.Location = New System.Drawing.Point(22, 91)
        Me.chkUseSitePrepCategoryMapping.Name = "chkUseSitePrepCategoryMapping"
        Me.chkUseSitePrepCategoryMapping.Size = New System.Drawing.Size(189, 17)
        Me.chkUseSitePrepCategoryMapping.TabIndex = 11
        Me.chkUseSitePrepCategoryMapping.Text = "Enable site prep category mapping"
        Me.chkUseSitePrepCategoryMapping.UseVisualStyleBackColor = True
        '
        'chkOptimizeModifierScreens
        '
        Me.chkOptimizeModifierScreens.AutoSize = True
        Me.chkOptimizeModifierScreens.Location = New System.Drawing.Point(22, 61)
        Me.chkOptimizeModifierScreens.Name = "chkOptimizeModifierScreens"
        Me.chkOptimizeModifierScreens.Size = New System.Drawing.Size(196, 17)
        Me.chkOptimizeModifierScreens.TabIndex = 12
        Me.chkOptimizeModifierScreens.Text = "Enable Modifier Screen Optimization"
        Me.chkOptimizeModifierScreens.UseVisualStyleBackColor = True
        '
        'chkEnableGlobalItemList
        '
        Me.chkEnableGlobalItemList.AutoSize = True
        Me.chkEnableGlobalItemList.Location = New System.Drawing.Point(22, 31)
        Me.chkEnableGlobalItemList.Name = "chkEnableGlobalItemList"
        Me.chkEnableGlobalItemList.Size = New System.Drawing.Size(134, 17)
        Me.chkEnableGlobalItemList.TabIndex = 13
        Me.chkEnableGlobalItemList.Text = "Enable Global Item List"
        Me.chkEnableGlobalItemList.UseVisualStyleBackColor = True
        '
        'TabEnhancedDeployment
        '
        Me.TabEnhancedDeployment.Controls.Add(Me.gbiWAYIntegrationOptions)
        Me.TabEnhancedDeployment.Location = New System.Drawing.Point(4, 22)
        Me.TabEnhancedDeployment.Name = "TabEnhancedDeployment"
        Me.TabEnhancedDeployment.Padding = New System.Windows.Forms.Padding(3)
        Me.TabEnhancedDeployment.Size = New System.Drawing.Size(566, 388)
        Me.TabEnhancedDeployment.TabIndex = 1
        Me.TabEnhancedDeployment.Text = "Enhanced Deployment"
        Me.TabEnhancedDeployment.UseVisualStyleBackColor = True
        '
        'gbiWAYIntegrationOptions
        '
        Me.gbiWAYIntegrationOptions.Controls.Add(Me.btnSelectInstructionsFolder)
        Me.gbiWAYIntegrationOptions.Controls.Add(Me.btnSelectPayloadFolder)
        Me.gbiWAYIntegrationOptions.Controls.Add(Me.txtInstructionsFileFolderPath)
        Me.gbiWAYIntegrationOptions.Controls.Add(Me.lblInstructionsFileFolderPath)
        Me.gbiWAYIntegrationOptions.Controls.Add(Me.lblPayloadFileFolderPath)
        Me.gbiWAYIntegrationOptions.Controls.Add(Me.txtPayloadFileFolderPath)
        Me.gbiWAYIntegrationOptions.Controls.Add(Me.chkEnableiWayIntegration)
        Me.gbiWAYIntegrationOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbiWAYIntegrationOptions.Location = New System.Drawing.Point(3, 3)
        Me.gbiWAYIntegrationOptions.Name = "gbiWAYIntegrationOptions"
        Me.gbiWAYIntegrationOptions.Size = New System.Drawing.Size(560, 382)
        Me.gbiWAYIntegrationOptions.TabIndex = 4
        Me.gbiWAYIntegrationOptions.TabStop = False
        Me.gbiWAYIntegrationOptions.Text = "Enhanced Deployment Integration Options"
        '
        'btnSelectInstructionsFolder
        '
        Me.btnSelectInstructionsFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectInstructionsFolder.Location = New System.Drawing.Point(390, 186)
        Me.btnSelectInstructionsFolder.Name = "btnSelectInstructionsFolder"
        Me.btnSelectInstructionsFolder.Size = New System.Drawing.Size(144, 23)
        Me.btnSelectInstructionsFolder.TabIndex = 6
        Me.btnSelectInstructionsFolder.Text = "Select Instructions Folder"
        Me.btnSelectInstructionsFolder.UseVisualStyleBackColor = True
        '
        'btnSelectPayloadFolder
        '
        Me.btnSelectPayloadFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectPayloadFolder.Location = New System.Drawing.Point(390, 112)
        Me.btnSelectPayloadFolder.Name = "btnSelectPayloadFolder"
        Me.btnSelectPayloadFolder.Size = New System.Drawing.Size(144, 23)
        Me.btnSelectPayloadFolder.TabIndex = 5
        Me.btnSelectPayloadFolder.Text = "Select Payload Folder"
        Me.btnSelectPayloadFolder.UseVisualStyleBackColor = True
        '
        'txtInstructionsFileFolderPath
        '
        Me.txtInstructionsFileFolderPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInstructionsFileFolderPath.Location = New System.Drawing.Point(22, 154)
        Me.txtInstructionsFileFolderPath.Name = "txtInstructionsFileFolderPath"
        Me.txtInstructionsFileFolderPath.Size = New System.Drawing.Size(512, 20)
        Me.txtInstructionsFileFolderPath.TabIndex = 4
        '
        'lblInstructionsFileFolderPath
        '
        Me.lblInstructionsFileFolderPath.AutoSize = True
        Me.lblInstructionsFileFolderPath.Location = New System.Drawing.Point(19, 135)
        Me.lblInstructionsFileFolderPath.Name = "lblInstructionsFileFolderPath"
        Me.lblInstructionsFileFolderPath.Size = New System.Drawing.Size(137, 13)
        Me.lblInstructionsFileFolderPath.TabIndex = 3
        Me.lblInstructionsFileFolderPath.Text = "Instructions File Folder Path"
        '
        'lblPayloadFileFolderPath
        '
        Me.lblPayloadFileFolderPath.AutoSize = True
        Me.lblPayloadFileFolderPath.Location = New System.Drawing.Point(19, 62)
        Me.lblPayloadFileFolderPath.Name = "lblPayloadFileFolderPath"
        Me.lblPayloadFileFolderPath.Size = New System.Drawing.Size(121, 13)
        Me.lblPayloadFileFolderPath.TabIndex = 2
        Me.lblPayloadFileFolderPath.Text = "Payload File Folder Path"
        '
        'txtPayloadFileFolderPath
        '
        Me.txtPayloadFileFolderPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPayloadFileFolderPath.Location = New System.Drawing.Point(22, 80)
        Me.txtPayloadFileFolderPath.Name = "txtPayloadFileFolderPath"
        Me.txtPayloadFileFolderPath.Size = New System.Drawing.Size(512, 20)
        Me.txtPayloadFileFolderPath.TabIndex = 1
        '
        'chkEnableiWayIntegration
        '
        Me.chkEnableiWayIntegration.AutoSize = True
        Me.chkEnableiWayIntegration.Location = New System.Drawing.Point(22, 31)
        Me.chkEnableiWayIntegration.Name = "chkEnableiWayIntegration"
        Me.chkEnableiWayIntegration.Size = New System.Drawing.Size(223, 17)
        Me.chkEnableiWayIntegration.TabIndex = 0
        Me.chkEnableiWayIntegration.Text = "Enable Enhanced Deployment Integration"
        Me.chkEnableiWayIntegration.UseVisualStyleBackColor = True
        '
        'TabDeploymentHistory
        '
        Me.TabDeploymentHistory.Controls.Add(Me.gbDeploymentHistory)
        Me.TabDeploymentHistory.Location = New System.Drawing.Point(4, 22)
        Me.TabDeploymentHistory.Name = "TabDeploymentHistory"
        Me.TabDeploymentHistory.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDeploymentHistory.Size = New System.Drawing.Size(566, 388)
        Me.TabDeploymentHistory.TabIndex = 4
        Me.TabDeploymentHistory.Text = "Deployment History"
        Me.TabDeploymentHistory.UseVisualStyleBackColor = True
        '
        'gbDeploymentHistory
        '
        Me.gbDeploymentHistory.Controls.Add(Me.lblDeploymentHistoryUrl)
        Me.gbDeploymentHistory.Controls.Add(Me.chkEnableDeploymentHistory)
        Me.gbDeploymentHistory.Controls.Add(Me.txtDeploymentHistoryUrl)
        Me.gbDeploymentHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbDeploymentHistory.Location = New System.Drawing.Point(3, 3)
        Me.gbDeploymentHistory.Name = "gbDeploymentHistory"
        Me.gbDeploymentHistory.Size = New System.Drawing.Size(560, 382)
        Me.gbDeploymentHistory.TabIndex = 5
        Me.gbDeploymentHistory.TabStop = False
        Me.gbDeploymentHistory.Text = "Deployment History Options"
        '
        'lblDeploymentHistoryUrl
        '
        Me.lblDeploymentHistoryUrl.AutoSize = True
        Me.lblDeploymentHistoryUrl.Location = New System.Drawing.Point(22, 64)
        Me.lblDeploymentHistoryUrl.Name = "lblDeploymentHistoryUrl"
        Me.lblDeploymentHistoryUrl.Size = New System.Drawing.Size(114, 13)
        Me.lblDeploymentHistoryUrl.TabIndex = 8
        Me.lblDeploymentHistoryUrl.Text = "Deployment History Url"
        '
        'chkEnableDeploymentHistory
        '
        Me.chkEnableDeploymentHistory.AutoSize = True
        Me.chkEnableDeploymentHistory.Location = New System.Drawing.Point(22, 31)
        Me.chkEnableDeploymentHistory.Name = "chkEnableDeploymentHistory"
        Me.chkEnableDeploymentHistory.Size = New System.Drawing.Size(238, 17)
        Me.chkEnableDeploymentHistory.TabIndex = 0
        Me.chkEnableDeploymentHistory.Text = "Enable deployment history && change tracking"
        Me.chkEnableDeploymentHistory.UseVisualStyleBackColor = True
        '
        'txtDeploymentHistoryUrl
        '
        Me.txtDeploymentHistoryUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDeploymentHistoryUrl.Location = New System.Drawing.Point(22, 83)
        Me.txtDeploymentHistoryUrl.Name = "txtDeploymentHistoryUrl"
        Me.txtDeploymentHistoryUrl.Size = New System.Drawing.Size(512, 20)
        Me.txtDeploymentHistoryUrl.TabIndex = 1
        '
        'TabLandingPad
        '
        Me.TabLandingPad.Controls.Add(Me.GroupBox1)
        Me.TabLandingPad.Location = New System.Drawing.Point(4, 22)
        Me.TabLandingPad.Name = "TabLandingPad"
        Me.TabLandingPad.Padding = New System.Windows.Forms.Padding(3)
        Me.TabLandingPad.Size = New System.Drawing.Size(566, 388)
        Me.TabLandingPad.TabIndex = 2
        Me.TabLandingPad.Text = "Landing Pad"
        Me.TabLandingPad.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkLPadUseLegacyExportPath)
        Me.GroupBox1.Controls.Add(Me.rdoUseSQLServerAuthentication)
        Me.GroupBox1.Controls.Add(Me.rdoUseWindowsAuthentication)
        Me.GroupBox1.Controls.Add(Me.txtLPadSQLDatabaseName)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtLPadSQLPassword)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtLPadSQLUserName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.chkLPadSQLEnabled)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtLPadSQLServerName)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 382)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Landing Pad"
        '
        'chkLPadUseLegacyExportPath
        '
        Me.chkLPadUseLegacyExportPath.AutoSize = True
        Me.chkLPadUseLegacyExportPath.Location = New System.Drawing.Point(19, 365)
        Me.chkLPadUseLegacyExportPath.Name = "chkLPadUseLegacyExportPath"
        Me.chkLPadUseLegacyExportPath.Size = New System.Drawing.Size(316, 17)
        Me.chkLPadUseLegacyExportPath.TabIndex = 20
        Me.chkLPadUseLegacyExportPath.Text = "Use Legacy Export Path (Appends ""\melvavel"" to the export path)"
        Me.chkLPadUseLegacyExportPath.UseVisualStyleBackColor = True
        '
        'rdoUseSQLServerAuthentication
        '
        Me.rdoUseSQLServerAuthentication.AutoSize = True
        Me.rdoUseSQLServerAuthentication.Location = New System.Drawing.Point(22, 206)
        Me.rdoUseSQLServerAuthentication.Name = "rdoUseSQLServerAuthentication"
        Me.rdoUseSQLServerAuthentication.Size = New System.Drawing.Size(173, 17)
        Me.rdoUseSQLServerAuthentication.TabIndex = 9
        Me.rdoUseSQLServerAuthentication.Text = "Use SQL Server Authentication"
        Me.rdoUseSQLServerAuthentication.UseVisualStyleBackColor = True
        '
        'rdoUseWindowsAuthentication
        '
        Me.rdoUseWindowsAuthentication.AutoSize = True
        Me.rdoUseWindowsAuthentication.Location = New System.Drawing.Point(22, 183)
        Me.rdoUseWindowsAuthentication.Name = "rdoUseWindowsAuthentication"
        Me.rdoUseWindowsAuthentication.Size = New System.Drawing.Size(162, 17)
        Me.rdoUseWindowsAuthentication.TabIndex = 8
        Me.rdoUseWindowsAuthentication.Text = "Use Windows Authentication"
        Me.rdoUseWindowsAuthentication.UseVisualStyleBackColor = True
        '
        'txtLPadSQLDatabaseName
        '
        Me.txtLPadSQLDatabaseName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLPadSQLDatabaseName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtLPadSQLDatabaseName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.txtLPadSQLDatabaseName.Location = New System.Drawing.Point(22, 140)
        Me.txtLPadSQLDatabaseName.Name = "txtLPadSQLDatabaseName"
        Me.txtLPadSQLDatabaseName.Size = New System.Drawing.Size(515, 20)
        Me.txtLPadSQLDatabaseName.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(19, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Database Name"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLPadSQLPassword
        '
        Me.txtLPadSQLPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLPadSQLPassword.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtLPadSQLPassword.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.txtLPadSQLPassword.Location = New System.Drawing.Point(19, 326)
        Me.txtLPadSQLPassword.Name = "txtLPadSQLPassword"
        Me.txtLPadSQLPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtLPadSQLPassword.Size = New System.Drawing.Size(515, 20)
        Me.txtLPadSQLPassword.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(19, 303)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Password"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLPadSQLUserName
        '
        Me.txtLPadSQLUserName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLPadSQLUserName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtLPadSQLUserName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.txtLPadSQLUserName.Location = New System.Drawing.Point(22, 269)
        Me.txtLPadSQLUserName.Name = "txtLPadSQLUserName"
        Me.txtLPadSQLUserName.Size = New System.Drawing.Size(515, 20)
        Me.txtLPadSQLUserName.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(19, 246)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "User Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkLPadSQLEnabled
        '
        Me.chkLPadSQLEnabled.AutoSize = True
        Me.chkLPadSQLEnabled.Location = New System.Drawing.Point(22, 31)
        Me.chkLPadSQLEnabled.Name = "chkLPadSQLEnabled"
        Me.chkLPadSQLEnabled.Size = New System.Drawing.Size(270, 17)
        Me.chkLPadSQLEnabled.TabIndex = 0
        Me.chkLPadSQLEnabled.Text = "Landing Pad configuration data is in a sql database."
        Me.chkLPadSQLEnabled.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(19, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "SQL Server Name"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLPadSQLServerName
        '
        Me.txtLPadSQLServerName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLPadSQLServerName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtLPadSQLServerName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.txtLPadSQLServerName.Location = New System.Drawing.Point(22, 85)
        Me.txtLPadSQLServerName.Name = "txtLPadSQLServerName"
        Me.txtLPadSQLServerName.Size = New System.Drawing.Size(512, 20)
        Me.txtLPadSQLServerName.TabIndex = 1
        '
        'TabCommunications
        '
        Me.TabCommunications.Controls.Add(Me.gbCommunicationsServerOptions)
        Me.TabCommunications.Location = New System.Drawing.Point(4, 22)
        Me.TabCommunications.Name = "TabCommunications"
        Me.TabCommunications.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCommunications.Size = New System.Drawing.Size(566, 388)
        Me.TabCommunications.TabIndex = 0
        Me.TabCommunications.Text = "Communications"
        Me.TabCommunications.UseVisualStyleBackColor = True
        '
        'gbCommunicationsServerOptions
        '
        Me.gbCommunicationsServerOptions.Controls.Add(Me.cmdLaunchJobManager)
        Me.gbCommunicationsServerOptions.Controls.Add(Me.cmdTestNSCSURI)
        Me.gbCommunicationsServerOptions.Controls.Add(Me.lblApplication)
        Me.gbCommunicationsServerOptions.Controls.Add(Me.cmbApplication)
        Me.gbCommunicationsServerOptions.Controls.Add(Me.txtDIFSJobManagerURL)
        Me.gbCommunicationsServerOptions.Controls.Add(Me.lblJobMgrURL)
        Me.gbCommunicationsServerOptions.Controls.Add(Me.chkDIFSEnabled)
        Me.gbCommunicationsServerOptions.Controls.Add(Me.lblDIFSWSURI)
        Me.gbCommunicationsServerOptions.Controls.Add(Me.txtDIFSWebServiceURI)
        Me.gbCommunicationsServerOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbCommunicationsServerOptions.Location = New System.Drawing.Point(3, 3)
        Me.gbCommunicationsServerOptions.Name = "gbCommunicationsServerOptions"
        Me.gbCommunicationsServerOptions.Size = New System.Drawing.Size(560, 382)
        Me.gbCommunicationsServerOptions.TabIndex = 6
        Me.gbCommunicationsServerOptions.TabStop = False
        Me.gbCommunicationsServerOptions.Text = "Communications Server Options"
        '
        'cmdLaunchJobManager
        '
        Me.cmdLaunchJobManager.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLaunchJobManager.Location = New System.Drawing.Point(393, 194)
        Me.cmdLaunchJobManager.Name = "cmdLaunchJobManager"
        Me.cmdLaunchJobManager.Size = New System.Drawing.Size(144, 23)
        Me.cmdLaunchJobManager.TabIndex = 7
        Me.cmdLaunchJobManager.Text = "&Launch Job Manager"
        Me.cmdLaunchJobManager.UseVisualStyleBackColor = True
        '
        'cmdTestNSCSURI
        '
        Me.cmdTestNSCSURI.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTestNSCSURI.Location = New System.Drawing.Point(390, 117)
        Me.cmdTestNSCSURI.Name = "cmdTestNSCSURI"
        Me.cmdTestNSCSURI.Size = New System.Drawing.Size(144, 23)
        Me.cmdTestNSCSURI.TabIndex = 6
        Me.cmdTestNSCSURI.Text = "&Test Connection"
        Me.cmdTestNSCSURI.UseVisualStyleBackColor = True
        '
        'lblApplication
        '
        Me.lblApplication.Location = New System.Drawing.Point(19, 221)
        Me.lblApplication.Name = "lblApplication"
        Me.lblApplication.Size = New System.Drawing.Size(271, 20)
        Me.lblApplication.TabIndex = 5
        Me.lblApplication.Text = "Communications Server Target Application"
        Me.lblApplication.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbApplication
        '
        Me.cmbApplication.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbApplication.FormattingEnabled = True
        Me.cmbApplication.Location = New System.Drawing.Point(22, 244)
        Me.cmbApplication.Name = "cmbApplication"
        Me.cmbApplication.Size = New System.Drawing.Size(512, 21)
        Me.cmbApplication.TabIndex = 4
        '
        'txtDIFSJobManagerURL
        '
        Me.txtDIFSJobManagerURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDIFSJobManagerURL.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtDIFSJobManagerURL.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.txtDIFSJobManagerURL.Location = New System.Drawing.Point(22, 162)
        Me.txtDIFSJobManagerURL.Name = "txtDIFSJobManagerURL"
        Me.txtDIFSJobManagerURL.Size = New System.Drawing.Size(515, 20)
        Me.txtDIFSJobManagerURL.TabIndex = 2
        '
        'lblJobMgrURL
        '
        Me.lblJobMgrURL.Location = New System.Drawing.Point(19, 139)
        Me.lblJobMgrURL.Name = "lblJobMgrURL"
        Me.lblJobMgrURL.Size = New System.Drawing.Size(99, 20)
        Me.lblJobMgrURL.TabIndex = 3
        Me.lblJobMgrURL.Text = "Job Manager URL"
        Me.lblJobMgrURL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkDIFSEnabled
        '
        Me.chkDIFSEnabled.AutoSize = True
        Me.chkDIFSEnabled.Location = New System.Drawing.Point(22, 31)
        Me.chkDIFSEnabled.Name = "chkDIFSEnabled"
        Me.chkDIFSEnabled.Size = New System.Drawing.Size(285, 17)
        Me.chkDIFSEnabled.TabIndex = 0
        Me.chkDIFSEnabled.Text = "Enable integration to CyvoFen Communications Server"
        Me.chkDIFSEnabled.UseVisualStyleBackColor = True
        '
        'lblDIFSWSURI
        '
        Me.lblDIFSWSURI.Location = New System.Drawing.Point(19, 62)
        Me.lblDIFSWSURI.Name = "lblDIFSWSURI"
        Me.lblDIFSWSURI.Size = New System.Drawing.Size(99, 20)
        Me.lblDIFSWSURI.TabIndex = 0
        Me.lblDIFSWSURI.Text = "Web Services URI"
        Me.lblDIFSWSURI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDIFSWebServiceURI
        '
        Me.txtDIFSWebServiceURI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDIFSWebServiceURI.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtDIFSWebServiceURI.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.txtDIFSWebServiceURI.Location = New System.Drawing.Point(22, 85)
        Me.txtDIFSWebServiceURI.Name = "txtDIFSWebServiceURI"
        Me.txtDIFSWebServiceURI.Size = New System.Drawing.Size(512, 20)
        Me.txtDIFSWebServiceURI.TabIndex = 1
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'chkUseReportingDiscountFieldsInCell
        '
        Me.chkUseReportingDiscountFieldsInCell.AutoSize = True
        Me.chkUseReportingDiscountFieldsInCell.Location = New System.Drawing.Point(22, 333)
        Me.chkUseReportingDiscountFieldsInCell.Name = "chkUseReportingDiscountFieldsInCell"
        Me.chkUseReportingDiscountFieldsInCell.Size = New System.Drawing.Size(322, 17)
        Me.chkUseReportingDiscountFieldsInCell.TabIndex = 22
        Me.chkUseReportingDiscountFieldsInCell.Text = "Use reporting discount field in cell for comps, coupons, cell 12s"
        Me.chkUseReportingDiscountFieldsInCell.UseVisualStyleBackColor = True
        '
        'MELVAVELOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl)
        MyBase.Name = "MELVAVELOptions"
        Me.Padding = New System.Windows.Forms.Padding(6, 3, 0, 0)
        Me.Size = New System.Drawing.Size(580, 417)
        Me.TabControl.ResumeLayout(False)
        Me.TabGeneral.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabEnhancedDeployment.ResumeLayout(False)
        Me.gbiWAYIntegrationOptions.ResumeLayout(False)
        Me.gbiWAYIntegrationOptions.PerformLayout()
        Me.TabDeploymentHistory.ResumeLayout(False)
        Me.gbDeploymentHistory.ResumeLayout(False)
        Me.gbDeploymentHistory.PerformLayout()
        Me.TabLandingPad.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabCommunications.ResumeLayout(False)
        Me.gbCommunicationsServerOptions.ResumeLayout(False)
        Me.gbCommunicationsServerOptions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabCommunications As System.Windows.Forms.TabPage
    Friend WithEvents gbCommunicationsServerOptions As System.Windows.Forms.GroupBox
    Friend WithEvents cmdLaunchJobManager As System.Windows.Forms.Button
    Friend WithEvents cmdTestNSCSURI As System.Windows.Forms.Button
    Friend WithEvents lblApplication As System.Windows.Forms.Label
    Friend WithEvents cmbApplication As System.Windows.Forms.ComboBox
    Friend WithEvents txtDIFSJobManagerURL As System.Windows.Forms.TextBox
    Friend WithEvents lblJobMgrURL As System.Windows.Forms.Label
    Friend WithEvents chkDIFSEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents lblDIFSWSURI As System.Windows.Forms.Label
    Friend WithEvents txtDIFSWebServiceURI As System.Windows.Forms.TextBox
    Friend WithEvents TabEnhancedDeployment As System.Windows.Forms.TabPage
    Friend WithEvents gbiWAYIntegrationOptions As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelectInstructionsFolder As System.Windows.Forms.Button
    Friend WithEvents btnSelectPayloadFolder As System.Windows.Forms.Button
    Friend WithEvents txtInstructionsFileFolderPath As System.Windows.Forms.TextBox
    Friend WithEvents lblInstructionsFileFolderPath As System.Windows.Forms.Label
    Friend WithEvents lblPayloadFileFolderPath As System.Windows.Forms.Label
    Friend WithEvents txtPayloadFileFolderPath As System.Windows.Forms.TextBox
    Friend WithEvents chkEnableiWayIntegration As System.Windows.Forms.CheckBox
    Friend WithEvents TabDeploymentHistory As System.Windows.Forms.TabPage
    Friend WithEvents gbDeploymentHistory As System.Windows.Forms.GroupBox
    Friend WithEvents lblDeploymentHistoryUrl As System.Windows.Forms.Label
    Friend WithEvents chkEnableDeploymentHistory As System.Windows.Forms.CheckBox
    Friend WithEvents txtDeploymentHistoryUrl As System.Windows.Forms.TextBox
    Friend WithEvents TabLandingPad As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoUseSQLServerAuthentication As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUseWindowsAuthentication As System.Windows.Forms.RadioButton
    Friend WithEvents txtLPadSQLDatabaseName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLPadSQLPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLPadSQLUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkLPadSQLEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLPadSQLServerName As System.Windows.Forms.TextBox
    Friend WithEvents TabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkIncludeNoTags As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableItemPriceImportExport As System.Windows.Forms.CheckBox
    Friend WithEvents ItemPriceChangeReasonButton As System.Windows.Forms.Button
    Friend WithEvents chkUseSitePrepCategoryMapping As System.Windows.Forms.CheckBox
    Friend WithEvents chkOptimizeModifierScreens As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableGlobalItemList As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnable150Screens As System.Windows.Forms.CheckBox
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents chkDisableButtonEditingFromScreenDesigner As System.Windows.Forms.CheckBox
    Friend WithEvents chkExportCoversPre64x As System.Windows.Forms.CheckBox
    Friend WithEvents chkLPadUseLegacyExportPath As System.Windows.Forms.CheckBox
    Friend WithEvents chkLockDefaultPrepCategory As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableItemTags As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseReportingDiscountFieldsInCell As System.Windows.Forms.CheckBox

End Class
