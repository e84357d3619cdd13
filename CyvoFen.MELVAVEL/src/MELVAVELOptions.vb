' Lets a user view and edit the settings of the work item's active concept on an options page.
' Load fills the application list, copies the concept's properties into the controls while
' IsLoading is set, and records whether DIFS was enabled. Save checks the folder paths, copies the
' controls back through GUIToObject and persists the concept. Some checkbox handlers confirm a
' change and write to the concept straight away, and the global item handler also links items at
' once. RootWorkItem must be set before Load or Save runs, because every path reads ActiveConcept
' through m_WorkItem without checking it for Nothing.
Imports System.ComponentModel
Imports System.Text
Imports TorreTo.Shell.Common
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.ServiceModel
Imports Cyvofen.MELVAVEL.Wizards.Deployment.FileServer
Imports TorreTo.Data
Imports Cyvofen.MELVAVEL.Wizards


''' <summary>
''' The page exposes itself as PropertyObject, so the controls on this form are the settings UI, and
''' Name, Description, Icon and HelpText are fixed values.
''' </summary>
Public Class MELVAVELOptions
    Implements IOptionsForm, IOptionsFormExpanded

    ''' <summary>
    ''' Assigned only through the RootWorkItem setter. All handlers reach the concept as
    ''' m_WorkItem.ActiveConcept, so the setter has to run before any of them.
    ''' </summary>
    Private m_WorkItem As BaseWorkItem = Nothing
    ''' <summary>
    ''' Copy of the concept's DIFSEnabled taken at the end of Load. Save compares it with the saved
    ''' value, so the restart notice appears only on a False to True change. Loaded False and saved
    ''' True shows it; loaded True never does.
    ''' </summary>
    Dim DIFSEnabled As Boolean
    ''' <summary>
    ''' True only while ObjectToGUI runs inside Load, so the CheckedChanged handlers that prompt or
    ''' write to the concept stay quiet while the controls are filled from code.
    ''' </summary>
    Dim IsLoading As Boolean = False

    ''' <summary>
    ''' Write-only, and the only place where m_WorkItem is assigned.
    ''' </summary>
    Public WriteOnly Property RootWorkItem() As TorreTo.CompositeUI.WorkItem Implements IOptionsFormExpanded.RootWorkItem
        Set(ByVal value As TorreTo.CompositeUI.WorkItem)
            m_WorkItem = value
        End Set
    End Property

    Public ReadOnly Property Name() As String Implements TorreTo.Shell.Common.IOptionsForm.Name
        Get
            Return "Concept System Settings"
        End Get
    End Property

    Public ReadOnly Property PropertyObject() As System.Windows.Forms.Control Implements TorreTo.Shell.Common.IOptionsForm.PropertyObject
        Get
            Return Me
        End Get
    End Property

    ''' <summary>
    ''' Without an active concept nothing is saved and no message appears here, because Load already
    ''' warned. With folder integration checked, both folder boxes must be non-empty. Only emptiness
    ''' is tested, not whether the folder exists. Controls are copied into the concept before
    ''' Save(False) runs, and the restart check comes after the save.
    ''' </summary>
    Public Sub Save() Implements TorreTo.Shell.Common.IOptionsForm.Save
        Dim perform As Boolean = True

        If Not (m_WorkItem.ActiveConcept Is Nothing) Then
            If chkEnableiWayIntegration.Checked Then
                ' Or evaluates both sides. One empty box is enough to block the save: payload set
                ' and instructions "" still shows the message and sets perform to False.
                If txtPayloadFileFolderPath.Text = "" Or txtInstructionsFileFolderPath.Text = "" Then
                    MsgBox("Make sure both the ""Instructions"" and ""Payload"" textboxes point to a valid folder each", vbInformation)
                    perform = False
                End If
            End If
        Else
            perform = False
        End If

        If perform Then

            GUIToObject()
            m_WorkItem.ActiveConcept.Save(False)

            ' Compares the snapshot from Load with the value just written by GUIToObject.
            If Not DIFSEnabled And m_WorkItem.ActiveConcept.DIFSEnabled Then
                MsgBox("You have enabled integration to CyvoFen Communication Server. Exit and restart CyvoFen Change Management to complete the setup.", vbInformation)
            End If

        End If
    End Sub

    Public ReadOnly Property Description() As String Implements TorreTo.Shell.Common.IOptionsForm.Description
        Get
            Return "Set the Concept System Settings"
        End Get
    End Property

    Public ReadOnly Property Icon() As System.Drawing.Image Implements TorreTo.Shell.Common.IOptionsForm.Icon
        Get
            Return Cyvofen.MELVAVEL.Wizards.Resources.Concept.Images.concept_settings_48x48
        End Get
    End Property

    Public ReadOnly Property HelpText() As String Implements TorreTo.Shell.Common.IOptionsFormExpanded.HelpText
        Get
            Return "Help Text Not Implemented"
        End Get
    End Property

    ''' <summary>
    ''' Without an active concept the controls are left unfilled, and Save will also refuse to
    ''' write. The combo is filled before ObjectToGUI because ObjectToGUI selects one of these
    ''' Application objects by ID, and DisplayMember makes each entry show its Name.
    ''' </summary>
    Private Sub ConceptOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If (m_WorkItem.ActiveConcept Is Nothing) Then
            MsgBox("Setup a concept before trying to set program options. Your settings will not be saved", MsgBoxStyle.Exclamation)
        Else
            Dim o As Application

            'Grab the application information for CyvoFen Communications Server
            cmbApplication.Items.Clear()
            cmbApplication.DisplayMember = "Name"

            For Each o In m_WorkItem.ActiveConcept.Applications
                cmbApplication.Items.Add(o)
            Next

            ' Suppresses the prompting handlers while the loaded values are placed in the
            ' controls.
            IsLoading = True
            ObjectToGUI()
            IsLoading = False

            ' Taken after ObjectToGUI, from the concept rather than the checkbox.
            DIFSEnabled = m_WorkItem.ActiveConcept.DIFSEnabled
        End If

    End Sub

    ''' <summary>
    ''' Only turning the box on is checked, and the conditions are tested in order: an application
    ''' selected, a web service URI, then a job manager URL. The first one missing shows a message,
    ''' unchecks the box and focuses that control. Unchecking raises this event again with Checked
    ''' False, which skips the whole block.
    ''' </summary>
    Private Sub chkDIFSEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDIFSEnabled.CheckedChanged

        If chkDIFSEnabled.Checked Then
            If cmbApplication.SelectedIndex < 0 Then
                MsgBox("Please select a Communications Server Target Application before you enable Integration with the CyvoFen Communications Server.", MsgBoxStyle.Exclamation)
                chkDIFSEnabled.Checked = False
                cmbApplication.Focus()
            ElseIf txtDIFSWebServiceURI.Text.Length = 0 Then
                MsgBox("Please set the Web Services URI before you enable Integration with the CyvoFen Communications Server.", MsgBoxStyle.Exclamation)
                chkDIFSEnabled.Checked = False
                txtDIFSWebServiceURI.Focus()
            ElseIf txtDIFSJobManagerURL.Text.Length = 0 Then
                MsgBox("Please set the Job Manager URL before you enable Integration with the CyvoFen Communications Server.", MsgBoxStyle.Exclamation)
                chkDIFSEnabled.Checked = False
                txtDIFSJobManagerURL.Focus()
            End If
        End If


    End Sub


    ''' <summary>
    ''' Tests the URI currently typed in the box, not the saved one. It opens a client with the
    ''' generated binding, makes one GetConcepts call and discards the reply. Any exception, from a
    ''' malformed address through a failed call, ends in the Catch, which aborts the client if one
    ''' was created and restores the cursor.
    ''' </summary>
    Private Sub cmdTestNSCSURI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTestNSCSURI.Click

        Dim wsb As WSHttpBinding = GenerateWSHttpBinding()
        Dim pxy As FileServerServiceClient = Nothing

        Try
            'Open Proxy Connection back to the remoting service and return the objects            
            Me.Cursor = Cursors.WaitCursor
            ' A malformed or empty URI makes EndpointAddress throw here, before pxy is assigned,
            ' so the Catch skips Abort.
            pxy = New FileServerServiceClient(wsb, New EndpointAddress(txtDIFSWebServiceURI.Text))
            pxy.Open()
            pxy.GetConcepts(New GetConceptsRequest)
            pxy.Close()

            Me.Cursor = Cursors.Default

            MsgBox("Test Successful!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OKOnly, "Test Successful")
        Catch ex As Exception
            If pxy IsNot Nothing Then pxy.Abort()
            Me.Cursor = Cursors.Default
            MsgBox("Test Connection Failed, error=" & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "Test Failed")
        End Try
    End Sub


    ''' <summary>
    ''' Shows the typed job manager URL in a modal page for the active concept. Using disposes the
    ''' form after the dialog closes.
    ''' </summary>
    Private Sub cmdLaunchJobManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLaunchJobManager.Click
        'Launch the Job Manager web form in a window

        Using frm As New Wizards.Designers.WebPage
            With frm
                .Concept = m_WorkItem.ActiveConcept
                .DisplayURL = txtDIFSJobManagerURL.Text
                .Title = "CyvoFen Communications Server Job Management"
                .ShowDialog()
            End With
        End Using
    End Sub

    ''' <summary>
    ''' On Yes, every item is linked to the global list at once and the item saves happen now, not
    ''' when the options are saved. The concept's GlobalItemListEnabled flag itself is written only
    ''' by GUIToObject during Save. The progress bar maximum is Items.Count and it advances once per
    ''' item, skipped or not. With 3 items, one already linked, the bar reaches 3 while only two
    ''' items are saved.
    ''' </summary>
    Private Sub chkEnableGlobalItemList_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableGlobalItemList.CheckedChanged
        If chkEnableGlobalItemList.Checked And Not IsLoading Then
            Dim rslt As MsgBoxResult = MsgBox("Are you sure you want to enable Global Item List for this concept? Once you enable this feature it cannot be disabled.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Enable Global Item List?")
            If rslt = MsgBoxResult.Yes Then
                Dim frmProgress As New Progress
                Dim item As Item

                ' Initialize frmProgress
                frmProgress.progBar.Value = 0
                frmProgress.Text = "Linking concept items to global item repository."
                frmProgress.lblTitle.Text = "Working on the " & m_WorkItem.ActiveConcept.Name & " concept"
                frmProgress.lblStatus.Text = ""

                ' Display the form and the initial working item message
                frmProgress.Show()
                frmProgress.lblStatus.Text = "Loading items"
                frmProgress.Refresh()

                ' Set Progress Bar minimum and maximum
                frmProgress.progBar.Minimum = 0
                frmProgress.progBar.Maximum = m_WorkItem.ActiveConcept.Items.Count

                For Each item In m_WorkItem.ActiveConcept.Items
                    ' Items already linked are skipped. Two unlinked items with the same number
                    ' share one entry: the first creates it, and the second finds it and takes the
                    ' same ID.
                    If Not item.HasGlobalItem Then

                        'Notify user of progress
                        frmProgress.lblStatus.Text = "Linking item : #" & item.Number & " " & item.Name & " - " & item.Description
                        frmProgress.Refresh()

                        'Check Global Item List for an existing item global item with a matching number
                        If m_WorkItem.ActiveConcept.GlobalItems.GlobalItemByNumber(item.Number) Is Nothing Then

                            'No match found add global item, and link item
                            m_WorkItem.ActiveConcept.GlobalItems.Add(New GlobalItem(item))
                            ' The new entry is looked up again by number to save it and then read
                            ' its ID for the item.
                            m_WorkItem.ActiveConcept.GlobalItems.GlobalItemByNumber(item.Number).Save(False)
                            item.GlobalItemID = m_WorkItem.ActiveConcept.GlobalItems.GlobalItemByNumber(item.Number).ID
                            item.Save(False)
                        Else
                            'Link items to existing global item.
                            item.GlobalItemID = m_WorkItem.ActiveConcept.GlobalItems.GlobalItemByNumber(item.Number).ID
                            item.Save(False)
                        End If
                    End If

                    'Increment Progress bar
                    frmProgress.progBar.Value = (frmProgress.progBar.Value + 1)
                Next
                frmProgress.Hide()
                frmProgress.Close()
                ' Disabling the box keeps it from being unchecked afterwards. ObjectToGUI does the
                ' same on later loads when the concept has the flag.
                chkEnableGlobalItemList.Enabled = False
            Else
                ' Unchecking raises this handler again with Checked False, which does nothing.
                chkEnableGlobalItemList.Checked = False
                chkEnableGlobalItemList.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Yes writes the flag to the concept immediately, and No reverts the box. Unchecking is not
    ''' confirmed and reaches the concept only through GUIToObject at Save.
    ''' </summary>
    Private Sub chkOptimizeModifierScreens_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOptimizeModifierScreens.CheckedChanged
        If chkOptimizeModifierScreens.Checked And Not IsLoading Then
            Dim rslt As MsgBoxResult = MsgBox("Are you sure you want to enable Modifier Screens Optimization? This may put many Modifier Groups in the same screen.  May also increase export time.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Enable Modifier Screen Optimization?")

            If rslt = MsgBoxResult.Yes Then
                m_WorkItem.ActiveConcept.OptimizeModifierScreens = True
            Else
                chkOptimizeModifierScreens.Checked = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same confirm pattern as modifier optimisation. ObjectToGUI disables this box when the
    ''' concept already has the flag set.
    ''' </summary>
    Private Sub chkUseSitePrepCategoryMapping_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseSitePrepCategoryMapping.CheckedChanged
        If chkUseSitePrepCategoryMapping.Checked And Not IsLoading Then
            Dim rslt As MsgBoxResult = MsgBox("Are you sure you want to enable site prep category mapping? Once you enable this feature it cannot be disabled.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Enable Site Prep Category Mapping?")

            If rslt = MsgBoxResult.Yes Then
                m_WorkItem.ActiveConcept.UseSitePrepCategories = True
            Else
                chkUseSitePrepCategoryMapping.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancelling the dialog leaves the path text unchanged. The instructions button uses the same
    ''' dialog component.
    ''' </summary>
    Private Sub btnSelectPayloadFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectPayloadFolder.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtPayloadFileFolderPath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub btnSelectInstructionsFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectInstructionsFolder.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtInstructionsFileFolderPath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Also called directly from ObjectToGUI with placeholder arguments to match enablement to the
    ''' loaded value. The handler ignores sender and e.
    ''' </summary>
    Private Sub chkEnableiWayIntegration_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableiWayIntegration.CheckedChanged
        Dim yn = chkEnableiWayIntegration.Checked

        btnSelectPayloadFolder.Enabled = yn
        txtPayloadFileFolderPath.Enabled = yn
        btnSelectInstructionsFolder.Enabled = yn
        txtInstructionsFileFolderPath.Enabled = yn
    End Sub

    Private Sub chkEnableDeploymentHistory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableDeploymentHistory.CheckedChanged
        Dim yn = chkEnableDeploymentHistory.Checked
        lblDeploymentHistoryUrl.Enabled = yn
        txtDeploymentHistoryUrl.Enabled = yn
    End Sub

    ''' <summary>
    ''' All SQL fields follow the checkbox first, then an authentication mode is chosen. SQL auth is
    ''' picked only when enabled and a user name is present. Otherwise Windows auth is picked, and
    ''' if that changes the radio selection, the radio handlers clear the user name and password.
    ''' ObjectToGUI calls this after filling the user name so the radio matches the stored
    ''' credentials.
    ''' </summary>
    Private Sub chkLPadSQLEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLPadSQLEnabled.CheckedChanged
        Dim yn = chkLPadSQLEnabled.Checked
        txtLPadSQLServerName.Enabled = yn
        txtLPadSQLDatabaseName.Enabled = yn
        rdoUseWindowsAuthentication.Enabled = yn
        rdoUseSQLServerAuthentication.Enabled = yn
        txtLPadSQLUserName.Enabled = yn
        txtLPadSQLPassword.Enabled = yn

        ' And evaluates both sides. For example, enabled with user name "sa" selects SQL auth,
        ' while enabled with an empty name selects Windows auth.
        If txtLPadSQLUserName.Text.Length > 0 And yn Then
            rdoUseSQLServerAuthentication.Checked = True
            txtLPadSQLUserName.Enabled = True
            txtLPadSQLPassword.Enabled = True
        Else
            rdoUseWindowsAuthentication.Checked = True
            txtLPadSQLUserName.Enabled = False
            txtLPadSQLPassword.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Credential boxes are enabled only for SQL auth, and selecting Windows auth empties them, so
    ''' GUIToObject then saves empty credentials.
    ''' </summary>
    Private Sub rdoUseSQLServerAuthentication_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoUseSQLServerAuthentication.CheckedChanged
        Dim yn = rdoUseSQLServerAuthentication.Checked
        txtLPadSQLUserName.Enabled = yn
        txtLPadSQLPassword.Enabled = yn

        If rdoUseWindowsAuthentication.Checked Then
            txtLPadSQLUserName.Text = String.Empty
            txtLPadSQLPassword.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the SQL radio handler, reading the SQL radio's state, so the result is the
    ''' same whichever radio raised the event.
    ''' </summary>
    Private Sub rdoUseWindowsAuthentication_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoUseWindowsAuthentication.CheckedChanged
        Dim yn = rdoUseSQLServerAuthentication.Checked
        txtLPadSQLUserName.Enabled = yn
        txtLPadSQLPassword.Enabled = yn

        If rdoUseWindowsAuthentication.Checked Then
            txtLPadSQLUserName.Text = String.Empty
            txtLPadSQLPassword.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Skipped during load, which is why ObjectToGUI sets the reason button's enablement itself.
    ''' After load, each toggle updates the button and shows the restart notice.
    ''' </summary>
    Private Sub chkEnableItemPriceImportExport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableItemPriceImportExport.CheckedChanged
        If Not IsLoading Then
            ItemPriceChangeReasonButton.Enabled = chkEnableItemPriceImportExport.Checked
            MessageBox.Show("Setting will not take affect until you restart the application.", "Program Options", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Opens the price change reason setup modally for the active concept and disposes it on close.
    ''' </summary>
    Private Sub ItemPriceChangeReasonButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemPriceChangeReasonButton.Click
        Using frm As New Wizards.ImportItemPriceChangeReasonSetup
            With frm
                .CurrentConcept = m_WorkItem.ActiveConcept
                .ShowDialog()
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Builds the client binding in code instead of reading it from configuration. It sets
    ''' thirty-minute timeouts, MTOM encoding, UTF-8 text and no reliable session. With
    ''' SecurityMode.None, the transport and message credential settings below do not take effect.
    ''' </summary>
    Private Function GenerateWSHttpBinding() As WSHttpBinding
        Dim wsb As New WSHttpBinding
        With wsb
            .Name = "WSBind"
            ' "00:30:00" parses as 30 minutes, and the same value is used for the open, send and
            ' inactivity timeouts.
            .CloseTimeout = TimeSpan.Parse("00:30:00")
            .OpenTimeout = TimeSpan.Parse("00:30:00")
            .SendTimeout = TimeSpan.Parse("00:30:00")
            .BypassProxyOnLocal = False
            .TransactionFlow = False
            .HostNameComparisonMode = HostNameComparisonMode.StrongWildcard
            ' Integer.MaxValue effectively lifts the size limits on messages, strings and arrays.
            .MaxBufferPoolSize = Integer.MaxValue
            .MaxReceivedMessageSize = Integer.MaxValue
            .MessageEncoding = WSMessageEncoding.Mtom
            .TextEncoding = Encoding.UTF8
            .UseDefaultWebProxy = True
            .AllowCookies = False
            ' Nesting depth, bytes per read and name table size keep finite limits while string
            ' and array lengths do not.
            .ReaderQuotas.MaxDepth = 64
            .ReaderQuotas.MaxStringContentLength = Integer.MaxValue
            .ReaderQuotas.MaxArrayLength = Integer.MaxValue
            .ReaderQuotas.MaxBytesPerRead = 4096
            .ReaderQuotas.MaxNameTableCharCount = 16384
            .ReliableSession.Ordered = True
            .ReliableSession.InactivityTimeout = TimeSpan.Parse("00:30:00")
            .ReliableSession.Enabled = False
            .Security.Mode = SecurityMode.None
            .Security.Transport.ClientCredentialType = HttpClientCredentialType.Windows
            .Security.Transport.ProxyCredentialType = HttpProxyCredentialType.None
            .Security.Transport.Realm = ""
            .Security.Message.ClientCredentialType = MessageCredentialType.Windows
            .Security.Message.NegotiateServiceCredential = True
            .Security.Message.EstablishSecurityContext = True
        End With

        Return wsb
    End Function

    ''' <summary>
    ''' Fill order matters: the URI boxes and the application selection are set before
    ''' chkDIFSEnabled, so its validation sees the loaded values. Guid.Empty for the application ID
    ''' clears the combo selection instead of looking it up.
    ''' </summary>
    Private Sub ObjectToGUI()
        If Not m_WorkItem.ActiveConcept Is Nothing Then
            txtDIFSWebServiceURI.Text = m_WorkItem.ActiveConcept.DIFSWebServiceURI
            txtDIFSJobManagerURL.Text = m_WorkItem.ActiveConcept.DIFSJobManagerURL

            If m_WorkItem.ActiveConcept.DIFSApplicationID <> Guid.Empty Then
                cmbApplication.SelectedItem = m_WorkItem.ActiveConcept.Applications(m_WorkItem.ActiveConcept.DIFSApplicationID)
            Else
                cmbApplication.SelectedIndex = -1
            End If

            chkDIFSEnabled.Checked = m_WorkItem.ActiveConcept.DIFSEnabled

            chkEnableGlobalItemList.Checked = m_WorkItem.ActiveConcept.GlobalItemListEnabled
            If chkEnableGlobalItemList.Checked Then
                chkEnableGlobalItemList.Enabled = False
            Else
                chkEnableGlobalItemList.Enabled = True
            End If

            chkOptimizeModifierScreens.Checked = m_WorkItem.ActiveConcept.OptimizeModifierScreens

            chkEnableiWayIntegration.Checked = m_WorkItem.ActiveConcept.IsiWayDeployEnabled
            txtPayloadFileFolderPath.Text = m_WorkItem.ActiveConcept.iWayPayloadFolderPath
            txtInstructionsFileFolderPath.Text = m_WorkItem.ActiveConcept.iWayInstructionsFolderPath
            ' Syncs the folder controls' enablement, because setting Checked raises the event only
            ' when the value actually changes.
            chkEnableiWayIntegration_CheckedChanged(New System.Object, New System.EventArgs) 'Enable/Disables the folder paths based on the checkbox selection

            chkUseSitePrepCategoryMapping.Checked = m_WorkItem.ActiveConcept.UseSitePrepCategories
            ' Once the concept has site prep mapping, the box is locked so it cannot be turned
            ' off.
            If m_WorkItem.ActiveConcept.UseSitePrepCategories Then
                chkUseSitePrepCategoryMapping.Enabled = False
            Else
                chkUseSitePrepCategoryMapping.Enabled = True
            End If

            chkLockDefaultPrepCategory.Checked = m_WorkItem.ActiveConcept.LockDefaultPrepCategory

            '------------------------------------------------------------------------------------------
            'Deployment History Options
            '------------------------------------------------------------------------------------------
            chkEnableDeploymentHistory.Checked = m_WorkItem.ActiveConcept.EnableDeploymentHistory
            txtDeploymentHistoryUrl.Text = m_WorkItem.ActiveConcept.DeploymentHistoryUrl

            chkLPadSQLEnabled.Checked = m_WorkItem.ActiveConcept.LPadSQLEnabled
            txtLPadSQLServerName.Text = m_WorkItem.ActiveConcept.LPadSQLServerName
            txtLPadSQLDatabaseName.Text = m_WorkItem.ActiveConcept.LPadSQLDatabaseName
            txtLPadSQLUserName.Text = m_WorkItem.ActiveConcept.LPadSQLUserName
            txtLPadSQLPassword.Text = m_WorkItem.ActiveConcept.LPadSQLPassword
            chkLPadUseLegacyExportPath.Checked = m_WorkItem.ActiveConcept.LPadUseLegacyExportPath
            ' Runs after the user name is filled, so the chosen authentication radio follows the
            ' stored credentials.
            chkLPadSQLEnabled_CheckedChanged(New System.Object, New System.EventArgs) 'Enable/Disables the SQL folder paths based on the checkbox selection


            chkEnableItemPriceImportExport.Checked = m_WorkItem.ActiveConcept.EnableItemPriceImportExport
            ' Set here because the checkbox handler does nothing while IsLoading is True.
            ItemPriceChangeReasonButton.Enabled = chkEnableItemPriceImportExport.Checked

            chkIncludeNoTags.Checked = m_WorkItem.ActiveConcept.IncludeNTags
            chkEnable150Screens.Checked = m_WorkItem.ActiveConcept.Enable150Screens
            chkDisableButtonEditingFromScreenDesigner.Checked = m_WorkItem.ActiveConcept.DisableButtonEditingFromScreenDesigner
            chkExportCoversPre64x.Checked = m_WorkItem.ActiveConcept.ExportCoversPre64x

            ' Removes the communications tab.
            TabControl.TabPages.Remove(TabCommunications)

            chkEnableItemTags.Checked = m_WorkItem.ActiveConcept.EnableItemTags

            chkUseReportingDiscountFieldsInCell.Checked = m_WorkItem.ActiveConcept.UseReportingDiscountFieldsInCell

        End If

    End Sub
    ''' <summary>
    ''' Only assigns properties, and Save persists them afterwards. Every checkbox and textbox is
    ''' copied on every call, so the concept ends up matching the page exactly.
    ''' </summary>
    Private Sub GUIToObject()
        m_WorkItem.ActiveConcept.DIFSEnabled = chkDIFSEnabled.Checked
        m_WorkItem.ActiveConcept.DIFSWebServiceURI = txtDIFSWebServiceURI.Text
        m_WorkItem.ActiveConcept.DIFSJobManagerURL = txtDIFSJobManagerURL.Text
        ' With nothing selected, the existing DIFSApplicationID is kept rather than cleared.
        If cmbApplication.SelectedIndex >= 0 Then
            m_WorkItem.ActiveConcept.DIFSApplicationID = DirectCast(cmbApplication.SelectedItem, Application).ID
        End If


        ' After linking, the box is checked and disabled, so this writes True for the global item
        ' list.
        m_WorkItem.ActiveConcept.GlobalItemListEnabled = chkEnableGlobalItemList.Checked
        m_WorkItem.ActiveConcept.OptimizeModifierScreens = chkOptimizeModifierScreens.Checked
        m_WorkItem.ActiveConcept.UseSitePrepCategories = chkUseSitePrepCategoryMapping.Checked
        m_WorkItem.ActiveConcept.LockDefaultPrepCategory = chkLockDefaultPrepCategory.Checked

        m_WorkItem.ActiveConcept.IsiWayDeployEnabled = chkEnableiWayIntegration.Checked
        m_WorkItem.ActiveConcept.iWayInstructionsFolderPath = txtInstructionsFileFolderPath.Text
        m_WorkItem.ActiveConcept.iWayPayloadFolderPath = txtPayloadFileFolderPath.Text

        m_WorkItem.ActiveConcept.EnableDeploymentHistory = chkEnableDeploymentHistory.Checked
        m_WorkItem.ActiveConcept.DeploymentHistoryUrl = txtDeploymentHistoryUrl.Text

        m_WorkItem.ActiveConcept.LPadSQLEnabled = chkLPadSQLEnabled.Checked
        m_WorkItem.ActiveConcept.LPadSQLServerName = txtLPadSQLServerName.Text
        m_WorkItem.ActiveConcept.LPadSQLDatabaseName = txtLPadSQLDatabaseName.Text
        m_WorkItem.ActiveConcept.LPadSQLUserName = txtLPadSQLUserName.Text
        m_WorkItem.ActiveConcept.LPadSQLPassword = txtLPadSQLPassword.Text
        m_WorkItem.ActiveConcept.LPadUseLegacyExportPath = chkLPadUseLegacyExportPath.Checked

        m_WorkItem.ActiveConcept.EnableItemPriceImportExport = chkEnableItemPriceImportExport.Checked

        m_WorkItem.ActiveConcept.IncludeNTags = chkIncludeNoTags.Checked
        m_WorkItem.ActiveConcept.Enable150Screens = chkEnable150Screens.Checked
        m_WorkItem.ActiveConcept.DisableButtonEditingFromScreenDesigner = chkDisableButtonEditingFromScreenDesigner.Checked
        m_WorkItem.ActiveConcept.ExportCoversPre64x = chkExportCoversPre64x.Checked

        m_WorkItem.ActiveConcept.EnableItemTags = chkEnableItemTags.Checked

        m_WorkItem.ActiveConcept.UseReportingDiscountFieldsInCell = chkUseReportingDiscountFieldsInCell.Checked
    End Sub
End Class
