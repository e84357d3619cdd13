Imports CyvoFen.MELVAVEL.Wizards.Deployment.FileServer
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.Windows.Forms
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports TorreTo.TorreTo
Imports System.ComponentModel
Imports System.ServiceModel
Imports System.IO
Imports System.Xml

''' <summary>
''' Wizard page that runs a deployment in three BackgroundWorker stages: bwProcessing builds the
''' exports, bwComplete saves and delivers them, and bwHistory records deployment history. Each
''' stage's RunWorkerCompleted handler starts the next one, and the chain ends by moving to
''' DeploymentProcessSave. The stages share their state through Frame.WizardSession keys such as
''' "DeployTo", "DeploymentType", "DataFolder" and the cached exporter objects, so the keys must be
''' filled by earlier pages before this page is entered.
''' </summary>
<ToolboxItem(False)> _
Public Class DeploymentProcessExport

    ''' <summary>
    ''' Signature used to re-invoke SetErrorStatus or SetStatusMessage on the UI thread when either
    ''' is called from a worker thread.
    ''' </summary>
    Public Delegate Sub SetTextCallback(ByVal [text] As String)

#Region " DeploymentProcessExport "

#Region " Declarations "
    ''' <summary>
    ''' Set to True only in CancelEventHandler, when the wizard form closes with
    ''' DialogResult.Cancel. The RunWorkerCompleted handlers of bwProcessing and bwComplete check
    ''' it, so after a cancel no later stage is started and no error status is written.
    ''' </summary>
    Private m_CancelAsync As Boolean = False
#End Region

#Region "Properties"
    ''' <summary>
    ''' Read from the session on every access and not cached here, so each stage sees whatever
    ''' concept is stored under "ConceptRef" at that moment.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property
    ''' <summary>
    ''' The single target site, used when "DeployTo" is "site".
    ''' </summary>
    Private ReadOnly Property DeploymentSite() As Site
        Get
            Return Frame.GetSession(Of Site)("SiteRef")
        End Get
    End Property
    ''' <summary>
    ''' The sites chosen for a "multisite" deployment; CreateAdhockSiteGroup copies them into a new
    ''' group.
    ''' </summary>
    Private ReadOnly Property SiteList() As List(Of Site)
        Get
            Return Frame.GetSession(Of List(Of Site))("SiteListRef")
        End Get
    End Property
    ''' <summary>
    ''' Writable so that the group built on the worker thread by CreateAdhockSiteGroup is stored in
    ''' the session. ProcessDeploymentDataSiteGroup and ProcessDeploymentHistory then read that same
    ''' group.
    ''' </summary>
    Private Property DeploymentSiteGroup() As SiteGroup
        Get
            Return Frame.GetSession(Of SiteGroup)("SiteGroupRef")
        End Get
        Set(ByVal value As SiteGroup)
            ' Replaces the session entry, so every later read of DeploymentSiteGroup returns the
            ' new group rather than any group chosen on an earlier page.
            Frame.WizardSession("SiteGroupRef") = value
        End Set
    End Property
    ''' <summary>
    ''' Created lazily on first access and then kept in the session, so every stage, the status
    ''' handlers and the cancel handler all work on one shared instance. FileName comes from
    ''' "DataFile", and BuildPath is fixed at the moment of creation.
    ''' </summary>
    Private ReadOnly Property ItemExporter() As ItemExport
        Get
            If Not Frame.WizardSession.Contains("ItemExporter") Then
                Frame.WizardSession("ItemExporter") = New ItemExport() With {.FileName = Frame.WizardSession("DataFile"), .Concept = Concept, .BuildPath = BuildPath}
            End If
            Return Frame.GetSession(Of ItemExport)("ItemExporter")
        End Get
    End Property
    ''' <summary>
    ''' Same lazy, session-cached pattern as ItemExporter. It also copies the "ExportAllModifiers"
    ''' session flag and the concept's IncludeNTags value at creation time, so later changes to
    ''' either are not seen by an existing exporter.
    ''' </summary>
    Private ReadOnly Property ScreenExporter() As ScreenExport
        Get
            If Not Frame.WizardSession.Contains("ScreenExporter") Then
                Frame.WizardSession("ScreenExporter") = New ScreenExport() With {.FileName = Frame.WizardSession("DataFile"), .Concept = Concept, .BuildPath = BuildPath, .ExportAllModifiers = CBool(Frame.WizardSession("ExportAllModifiers")), .IncludeNTags = Concept.IncludeNTags}
            End If
            Return Frame.GetSession(Of ScreenExport)("ScreenExporter")
        End Get
    End Property
    ''' <summary>
    ''' Same lazy, session-cached pattern as ItemExporter. This exporter is only given work for the
    ''' "taxrates" deployment type.
    ''' </summary>
    Private ReadOnly Property TaxRateExporter() As TaxRateExport
        Get
            If Not Frame.WizardSession.Contains("TaxRateExporter") Then
                Frame.WizardSession("TaxRateExporter") = New TaxRateExport() With {.FileName = Frame.WizardSession("DataFile"), .Concept = Concept, .BuildPath = BuildPath}
            End If
            Return Frame.GetSession(Of TaxRateExport)("TaxRateExporter")
        End Get
    End Property
    ''' <summary>
    ''' An empty string means no build folder has been chosen yet for this page instance.
    ''' </summary>
    Private m_BuildPath As String = String.Empty
    Private ReadOnly Property BuildPath() As String
        Get
            If m_BuildPath = String.Empty Then
                Dim WorkFolder As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData)
                m_BuildPath = String.Format("{0}\temp\{1}", WorkFolder, Guid.NewGuid)
            End If
            Return m_BuildPath
        End Get
    End Property
   
#End Region

    ''' <summary>
    ''' Makes the page fill its host area in the wizard.
    ''' </summary>
    Private Sub DeploymentProcessExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

#Region " Page Events "
    ''' <summary>
    ''' Page entry sets the title for the chosen target and resets the label colour, which
    ''' SetErrorStatus may have turned red on a previous run. It then stamps the deployment time and
    ''' starts the export chain.
    ''' </summary>
    Private Sub DeploymentProcessExport_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter

        ' An unrecognised "DeployTo" value matches no case and leaves the title unchanged.
        Select Case Frame.WizardSession("DeployTo").ToString.ToLower
            Case "site"
                Me.Title = String.Format("Preparing exports for {0}", DeploymentSite.Description)
            Case "multisite"
                Me.Title = String.Format("Preparing exports for {0}", "Multiple Sites")
            Case "sitegroup"
                Me.Title = String.Format("Preparing exports for {0}", DeploymentSiteGroup.Description)
        End Select

        lblStatusText.ForeColor = Me.ForeColor
        pgExportingItems.Style = ProgressBarStyle.Marquee

        ' EffectiveDate starts equal to DeploymentDate. CreateIWayInstructionsFile may later
        ' overwrite it with the deploy object's create or export time.
        Frame.WizardSession("DeploymentDate") = Date.Now
        Frame.WizardSession("EffectiveDate") = Frame.WizardSession("DeploymentDate")

        ' The export only starts when the frame reports it cannot go forward; otherwise the page
        ' navigates straight back without running any worker.
        If Frame.CanGoForward Then
            Frame.GoBack()
        Else
            Dim wizard As AeroWizard = Me.FindForm()
            ' The wizard form's FormClosed event is routed to CancelEventHandler, which stops the
            ' workers only when the form closes with Cancel.
            AddHandler wizard.FormClosed, AddressOf CancelEventHandler
            ' Reading the exporter properties here creates them, together with the build path, on
            ' the UI thread before bwProcessing runs. Their Status text is forwarded to the status
            ' label through StatusHandler.
            AddHandler ScreenExporter.Status, AddressOf StatusHandler
            AddHandler ItemExporter.Status, AddressOf StatusHandler
            AddHandler TaxRateExporter.Status, AddressOf StatusHandler
            ' The IsBusy guard stops a second RunWorkerAsync call, which would throw while the
            ' worker is still running.
            If Not bwProcessing.IsBusy Then
                bwProcessing.RunWorkerAsync()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Leaving the page requests cancellation of any running stage and disposes all three workers,
    ''' whatever state they are in.
    ''' </summary>
    Private Sub DeploymentProcessExport_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        If bwProcessing.IsBusy Then
            bwProcessing.CancelAsync()
        End If
        bwProcessing.Dispose()

        If bwComplete.IsBusy Then
            bwComplete.CancelAsync()
        End If
        bwComplete.Dispose()

        If bwHistory.IsBusy Then
            bwHistory.CancelAsync()
        End If
        bwHistory.Dispose()
    End Sub

#End Region

#Region " Background Worker Events "

    ''' <summary>
    ''' Stage one: builds the export data for the chosen target and deployment type on a worker
    ''' thread. The export's return value is placed in e.Result.
    ''' </summary>
    Private Sub bwProcessing_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwProcessing.DoWork
        ProcessDeploymentData(sender, e)
    End Sub

    ''' <summary>
    ''' Moves on to the save stage only if stage one raised no exception and left a non-null
    ''' e.Result. Example: a "DeploymentType" matching no case in ProcessDeploymentDataSite leaves
    ''' e.Result as Nothing, so the error text is shown and the progress bar resets to an empty
    ''' block style.
    ''' </summary>
    Private Sub bwProcessing_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwProcessing.RunWorkerCompleted
        If Not m_CancelAsync Then
            If e.Error Is Nothing AndAlso e.Result IsNot Nothing Then
                If (Not bwComplete.IsBusy) Then
                    bwComplete.RunWorkerAsync()
                End If
            Else
                SetErrorStatus("*There was an error processing the export.")
                pgExportingItems.Style = ProgressBarStyle.Blocks
                pgExportingItems.Value = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stage two: writes and delivers the built exports. The Boolean success flag is placed in
    ''' e.Result.
    ''' </summary>
    Private Sub bwComplete_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwComplete.DoWork
        SaveDeploymentData(sender, e)
    End Sub

    ''' <summary>
    ''' With history enabled, a clean result starts bwHistory. With history disabled and no error,
    ''' the page completes directly. Any exception shows the error and resets the bar. e.Result here
    ''' is the Boolean from SaveDeploymentData, which is never Nothing when that method returns
    ''' normally, so the choice turns on e.Error and the concept flag.
    ''' </summary>
    Private Sub bwComplete_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwComplete.RunWorkerCompleted
        If Not m_CancelAsync Then
            If Concept.EnableDeploymentHistory OrElse e.Error IsNot Nothing Then
                If e.Error Is Nothing AndAlso e.Result IsNot Nothing Then
                    If Not bwHistory.IsBusy Then
                        If Not bwHistory.IsBusy Then
                            bwHistory.RunWorkerAsync()
                        End If
                    End If
                Else
                    SetErrorStatus("*There was an error processing the export.")
                    pgExportingItems.Style = ProgressBarStyle.Blocks
                    pgExportingItems.Value = 0
                End If
            Else
                pgExportingItems.Style = ProgressBarStyle.Blocks
                pgExportingItems.Value = pgExportingItems.Maximum
                Frame.Go(GetType(DeploymentProcessSave))
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' sender is read late-bound as the closing form. Only a Cancel result sets m_CancelAsync,
    ''' stops and disposes the three workers, and disposes the exporters. Any other close result
    ''' leaves everything running.
    ''' </summary>
    Private Sub CancelEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        If sender.DialogResult = Windows.Forms.DialogResult.Cancel Then
            m_CancelAsync = True
            If bwProcessing.IsBusy Then
                bwProcessing.CancelAsync()
            End If
            bwProcessing.Dispose()

            If bwComplete.IsBusy Then
                bwComplete.CancelAsync()
            End If
            bwComplete.Dispose()

            If bwHistory.IsBusy Then
                bwHistory.CancelAsync()
            End If
            bwHistory.Dispose()

            If ItemExporter IsNot Nothing Then
                ItemExporter.Dispose()
            End If
            If ScreenExporter IsNot Nothing Then
                ScreenExporter.Dispose()
            End If
            If TaxRateExporter IsNot Nothing Then
                TaxRateExporter.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Receives the exporters' Status events, which may be raised on a worker thread, and passes
    ''' the text to the thread-aware setter.
    ''' </summary>
    Private Sub StatusHandler(ByVal value As String)
        SetStatusMessage(value)
    End Sub

#Region " Utility Procedures "

#Region " Thread Safe Controls "

    ''' <summary>
    ''' When called off the UI thread it re-enters itself through Invoke, which blocks the worker
    ''' until the label is updated. The text is appended on a new line below the existing status
    ''' instead of replacing it, and the label turns red until the next WizardPageEnter resets it.
    ''' </summary>
    Private Sub SetErrorStatus(ByVal [text] As String)
        If Me.lblStatusText.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf SetErrorStatus)
            Me.Invoke(d, New Object() {[text]})
        Else
            lblStatusText.ForeColor = Color.Red
            lblStatusText.Text &= vbCrLf & [text]
        End If
    End Sub

    ''' <summary>
    ''' Same thread marshalling as SetErrorStatus, but this method replaces the whole label text, so
    ''' each call shows only the latest stage.
    ''' </summary>
    Private Sub SetStatusMessage(ByVal [text] As String)
        If Me.lblStatusText.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf SetStatusMessage)
            Me.Invoke(d, New Object() {[text]})
        Else
            lblStatusText.Text = [text]
        End If
    End Sub

#End Region

#Region " Process Data "

    ''' <summary>
    ''' Dispatches on "DeployTo". For "multisite" a new group is first built from SiteList and
    ''' saved, and the export then runs exactly as for "sitegroup". An unknown value runs nothing
    ''' and leaves e.Result as Nothing.
    ''' </summary>
    Private Sub ProcessDeploymentData(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Select Case Frame.WizardSession("DeployTo").ToString.ToLower
            Case "site"
                ProcessDeploymentDataSite(sender, e)
            Case "multisite"
                CreateAdhockSiteGroup(sender, e)
                ProcessDeploymentDataSiteGroup(sender, e)
            Case "sitegroup"
                ProcessDeploymentDataSiteGroup(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' The name and description are the prefix plus the current UTC time in the thread's default
    ''' date format. The group is saved with all selected sites before any exporter reads its ID.
    ''' Because the group is created on the worker thread, the DeploymentSiteGroup setter is what
    ''' passes it to the history stage.
    ''' </summary>
    Private Sub CreateAdhockSiteGroup(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim adhoc As String = String.Format("AdhockDeploymentGroup{0}", Date.Now.ToUniversalTime.ToString())
        DeploymentSiteGroup = Concept.CreateGroup()
        DeploymentSiteGroup.Name = adhoc
        DeploymentSiteGroup.Description = adhoc
        For Each site As Site In SiteList
            DeploymentSiteGroup.Sites.Add(site)
        Next
        DeploymentSiteGroup.Save(True)

    End Sub

    ''' <summary>
    ''' Targets a single site by setting SiteId and clearing GroupId to Guid.Empty on each exporter
    ''' it uses. Each Export call here passes False as its third argument, where the group path
    ''' passes True.
    ''' </summary>
    Private Sub ProcessDeploymentDataSite(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Select Case Frame.WizardSession("DeploymentType").ToString.ToLower
            Case "deployall"

                ItemExporter.SiteId = DeploymentSite.ID
                ItemExporter.GroupId = Guid.Empty
                ScreenExporter.SiteId = DeploymentSite.ID
                ScreenExporter.GroupId = Guid.Empty

                SetStatusMessage("Processing deployment data...")
                If (ScreenExporter.ResultSet IsNot Nothing) Then
                End If

                SetStatusMessage("Processing menu items...")
                ' In "deployall" both exporters run in turn and receive ScreenExporter.ResultSet.
                ' e.Result is overwritten by the screen export, so only that return value decides
                ' whether bwComplete starts.
                e.Result = ItemExporter.Export(DeploymentSite, ScreenExporter.ResultSet, False)

                SetStatusMessage("Processing menu screens...")
                e.Result = ScreenExporter.Export(DeploymentSite, ScreenExporter.ResultSet, False)

            ' Items only: the screen exporter is not given a site, and its ResultSet is not passed
            ' here.
            Case "deployitemsandprices"

                ItemExporter.SiteId = DeploymentSite.ID
                ItemExporter.GroupId = Guid.Empty

                SetStatusMessage("Processing deployment data...")
                If (ItemExporter.ResultSet IsNot Nothing) Then
                End If

                SetStatusMessage("Processing menu items...")
                e.Result = ItemExporter.Export(DeploymentSite, ItemExporter.ResultSet, False)

            ' Same as "deployitemsandprices" except for the extra True argument passed to
            ' ItemExporter.Export.
            Case "updatepricesonly"

                ItemExporter.SiteId = DeploymentSite.ID
                ItemExporter.GroupId = Guid.Empty

                SetStatusMessage("Processing deployment data...")
                If (ItemExporter.ResultSet IsNot Nothing) Then
                End If

                SetStatusMessage("Processing menu items...")
                e.Result = ItemExporter.Export(DeploymentSite, ItemExporter.ResultSet, False, True)

            ' Tax rates use only TaxRateExporter, which receives the Site object itself instead of
            ' a result set.
            Case "taxrates"

                TaxRateExporter.SiteId = DeploymentSite.ID
                TaxRateExporter.GroupId = Guid.Empty

                SetStatusMessage("Processing tax rates...")
                e.Result = TaxRateExporter.Export(DeploymentSite)

        End Select
    End Sub

    ''' <summary>
    ''' Group counterpart of ProcessDeploymentDataSite. SiteId is cleared to Guid.Empty and GroupId
    ''' is set from DeploymentSiteGroup, which for "multisite" is the ad hoc group just saved. Each
    ''' Export call passes True as its third argument.
    ''' </summary>
    Private Sub ProcessDeploymentDataSiteGroup(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Select Case Frame.WizardSession("DeploymentType").ToString.ToLower
            Case "deployall"

                ItemExporter.SiteId = Guid.Empty
                ItemExporter.GroupId = DeploymentSiteGroup.ID
                ScreenExporter.SiteId = Guid.Empty
                ScreenExporter.GroupId = DeploymentSiteGroup.ID

                SetStatusMessage("Processing deployment data..., this process normally takes 10 to 60 minutes depending on the number of sites being deployed.")
                If (ScreenExporter.ResultSet IsNot Nothing) Then
                End If

                SetStatusMessage("Processing menu items...")
                ' As in the single-site path, e.Result is replaced by the screen export on the
                ' next step, so the item export's return value is not what
                ' bwProcessing_RunWorkerCompleted checks.
                e.Result = ItemExporter.Export(DeploymentSiteGroup, ScreenExporter.ResultSet, True)

                SetStatusMessage("Processing menu screens...")
                e.Result = ScreenExporter.Export(DeploymentSiteGroup, ScreenExporter.ResultSet, True)

            Case "deployitemsandprices"

                ItemExporter.SiteId = Guid.Empty
                ItemExporter.GroupId = DeploymentSiteGroup.ID

                SetStatusMessage("Processing deployment data..., this process normally takes 10 to 60 minutes depending on the number of sites being deployed.")
                If (ItemExporter.ResultSet IsNot Nothing) Then
                End If

                SetStatusMessage("Processing menu items...")
                e.Result = ItemExporter.Export(DeploymentSiteGroup, ItemExporter.ResultSet, True)

            Case "updatepricesonly"

                ItemExporter.SiteId = Guid.Empty
                ItemExporter.GroupId = DeploymentSiteGroup.ID

                SetStatusMessage("Processing deployment data..., this process normally takes 10 to 60 minutes depending on the number of sites being deployed.")
                If (ItemExporter.ResultSet IsNot Nothing) Then
                End If

                SetStatusMessage("Processing menu items...")
                e.Result = ItemExporter.Export(DeploymentSiteGroup, ItemExporter.ResultSet, True, True)

            Case "taxrates"

                TaxRateExporter.SiteId = Guid.Empty
                TaxRateExporter.GroupId = DeploymentSiteGroup.ID

                SetStatusMessage("Processing tax rates...")
                ' The group object is passed to the tax rate export the same way the site object
                ' is in the single-site path.
                e.Result = TaxRateExporter.Export(DeploymentSiteGroup)

        End Select
    End Sub

#End Region

#Region " Save "

    ''' <summary>
    ''' Reads the first row of the "Proc_Error" table in ScreenExporter.ResultSet for every
    ''' deployment type, so that table must hold at least one row even for item-only or tax-rate
    ''' runs. A Return_Code of 0 delivers the files, 2319 reports too many screens, and any other
    ''' code reports a generic error.
    ''' </summary>
    Private Sub SaveDeploymentData(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim success As Boolean = True
        Dim screenCount As Integer = 120
        ' The limit of 120 or 150 is used only in the over-limit message text.
        If Concept.Enable150Screens Then screenCount = 150

        ' Only the first session flag that is present and True chooses the delivery route, checked
        ' in the order DIFS, IWay, Lpad. When none is set, the files go to the plain "DataFolder"
        ' path.
        If (ScreenExporter.ResultSet.Tables("Proc_Error").Rows(0)("Return_Code") = 0) Then
            If Frame.WizardSession.Contains("DIFS") AndAlso Frame.WizardSession("DIFS") = True Then
                ExportToDifs(sender, e)
            ElseIf Frame.WizardSession.Contains("IWay") AndAlso Frame.WizardSession("IWay") = True Then
                ExportToIway(sender, e)
            ElseIf Frame.WizardSession.Contains("Lpad") AndAlso Frame.WizardSession("Lpad") = True Then
                ' The Lpad route first writes the files to the build folder and then calls each
                ' exporter's own parameterless Save.
                ExportToPath(sender, e)
                ExportToLpad(sender, e)
            Else
                ' On the plain-path route the chosen "DataFolder" is stored as the current user's
                ' "ExportPath" setting and saved, so it becomes the default for the next
                ' deployment.
                ExportToPath(sender, e)
                'Set Menu Deployment Default to New Path
                TorreTo.Data.Authentication.Security.CurrentUser.Settings("ExportPath") = Frame.WizardSession("DataFolder")
                TorreTo.Data.Authentication.Security.CurrentUser.Save(True)

            End If

            ' The build folder is copied out for the IWay and plain-path routes only. For Lpad and
            ' DIFS the files have already been handed off, so the copy is skipped.
            If (Not Frame.WizardSession("Lpad") And Not Frame.WizardSession("DIFS")) Then
                MoveToDeploymentPath()
            End If

            ' The temporary build folder is deleted after delivery whatever the route. Anything
            ' not yet copied out of it by this point is lost.
            DeleteDirectory(Buildpath)
        ElseIf (ScreenExporter.ResultSet.Tables("Proc_Error").Rows(0)("Return_Code") = 2319) Then
            SetErrorStatus(String.Format("The number of POS screens exceeds the maximum limit of {0}. Some screens will have to be disabled.", screenCount))
            ScreenExporter.Errors.Clear()
            ScreenExporter.Errors.Add(String.Format("The number of POS screens exceeds the maximum limit of {0}. Some screens will have to be disabled.", screenCount))
            success = False
        Else
            SetErrorStatus("*There was an error processing the export.")
            ScreenExporter.Errors.Add("*There was an error processing the export.")
            success = False
        End If
        ' Reports False for the over-limit and unknown-code cases. Exceptions thrown during
        ' delivery reach bwComplete_RunWorkerCompleted through e.Error instead.
        e.Result = success
    End Sub

    ''' <summary>
    ''' Copies nothing if any exporter has recorded an error. For IWay the two subfolders built by
    ''' ProcessFilesForIWayDeployment go to the concept's instruction and payload folders. Otherwise
    ''' the whole build folder goes to "DataFolder". A "Moved files" message is added to the
    ''' exporter that matches the deployment type.
    ''' </summary>
    Private Sub MoveToDeploymentPath()

        If (ItemExporter.Errors.Count = 0 And ScreenExporter.Errors.Count = 0 And TaxRateExporter.Errors.Count = 0) Then
            If Frame.WizardSession.Contains("IWay") AndAlso Frame.WizardSession("IWay") = True Then
                CopyDirectory(BuildPath + "\IwayInstructions", Concept.iWayInstructionsFolderPath)
                CopyDirectory(BuildPath + "\IwayPayload", Concept.iWayPayloadFolderPath)
                Dim messageinstruction As String = String.Format("Moved files to deployment folder {0}", Concept.iWayInstructionsFolderPath)
                Dim messagepayload As String = String.Format("Moved files to deployment folder {0}", Concept.iWayPayloadFolderPath)

                Select Case Frame.WizardSession("DeploymentType").ToString.ToLower
                    Case "deployall"
                        ScreenExporter.Messages.Add(messageinstruction)
                        ScreenExporter.Messages.Add(messagepayload)
                    Case "deployitemsandprices"
                        ItemExporter.Messages.Add(messageinstruction)
                        ItemExporter.Messages.Add(messagepayload)
                    Case "updatepricesonly"
                        ItemExporter.Messages.Add(messageinstruction)
                        ItemExporter.Messages.Add(messagepayload)
                    Case "taxrates"
                        TaxRateExporter.Messages.Add(messageinstruction)
                        TaxRateExporter.Messages.Add(messagepayload)
                End Select
            Else
                CopyDirectory(BuildPath, Frame.WizardSession("DataFolder"))
                Dim message As String = String.Format("Moved files to deployment folder {0}", Frame.WizardSession("DataFolder"))

                Select Case Frame.WizardSession("DeploymentType").ToString.ToLower
                    Case "deployall"
                        ScreenExporter.Messages.Add(message)
                    Case "deployitemsandprices"
                        ItemExporter.Messages.Add(message)
                    Case "updatepricesonly"
                        ItemExporter.Messages.Add(message)
                    Case "taxrates"
                        TaxRateExporter.Messages.Add(message)
                End Select

            End If
        End If

    End Sub

    ''' <summary>
    ''' Recursive copy that creates the destination folder if missing and overwrites existing files.
    ''' Example: source\A\b.txt is copied to destination\A\b.txt. The source folder must exist, or
    ''' GetFileSystemInfos throws DirectoryNotFoundException.
    ''' </summary>
    Private Sub CopyDirectory(ByVal sourcePath As String, ByVal destinationPath As String)
        Dim sourceDirectory As New IO.DirectoryInfo(sourcePath)

        If IO.Directory.Exists(destinationPath) = False Then
            IO.Directory.CreateDirectory(destinationPath)
        End If

        Dim fileSystemInfo As IO.FileSystemInfo
        Dim nextPath As String
        For Each fileSystemInfo In sourceDirectory.GetFileSystemInfos
            nextPath = IO.Path.Combine(destinationPath, fileSystemInfo.Name)
            If TypeOf fileSystemInfo Is IO.FileInfo Then
                IO.File.Copy(fileSystemInfo.FullName, nextPath, True)
            Else
                CopyDirectory(fileSystemInfo.FullName, nextPath)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Deletes the folder and everything under it, and does nothing if the folder is absent, so it
    ''' is harmless to call when nothing was built.
    ''' </summary>
    Private Sub DeleteDirectory(ByVal path As String)
        Dim directoryInfo As New DirectoryInfo(path)
        If directoryInfo.Exists Then
            directoryInfo.Delete(True)
        End If
        directoryInfo = Nothing
    End Sub

    ''' <summary>
    ''' Writes the built exports into BuildPath, but only when no exporter has recorded an error.
    ''' "deployall" saves both item and screen files, while the two item-only types save item files.
    ''' </summary>
    Private Sub ExportToPath(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        If (ItemExporter.Errors.Count = 0 And ScreenExporter.Errors.Count = 0 And TaxRateExporter.Errors.Count = 0) Then

            Select Case Frame.WizardSession("DeploymentType").ToString.ToLower
                Case "deployall"
                    SetStatusMessage("Saving Item Exports...")
                    ItemExporter.Save(Buildpath)
                    SetStatusMessage("Saving Screen Exports...")
                    ScreenExporter.Save(Buildpath)
                Case "deployitemsandprices"
                    SetStatusMessage("Saving Item Exports...")
                    ItemExporter.Save(Buildpath)
                Case "updatepricesonly"
                    SetStatusMessage("Saving Item Price Exports...")
                    ItemExporter.Save(Buildpath)
                Case "taxrates"
                    SetStatusMessage("Saving tax rates...")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs after ExportToPath on the Lpad route. In "deployall" only the screen exporter is saved
    ''' again through this call, and "taxrates" is saved only here.
    ''' </summary>
    Private Sub ExportToLpad(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        If (ItemExporter.Errors.Count = 0 And ScreenExporter.Errors.Count = 0 And TaxRateExporter.Errors.Count = 0) Then

            Select Case Frame.WizardSession("DeploymentType").ToString.ToLower
                Case "deployall"

                    SetStatusMessage("Saving Screen Exports...")
                    ScreenExporter.Save()

                Case "deployitemsandprices"
                    SetStatusMessage("Saving Item Exports...")
                    ItemExporter.Save()
                Case "updatepricesonly"
                    SetStatusMessage("Saving Item Price Exports...")
                    ItemExporter.Save()
                Case "taxrates"
                    SetStatusMessage("Saving tax rates...")
                    TaxRateExporter.Save()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Saves the exports into a separate new GUID folder rather than BuildPath. The per-site zips
    ''' and instruction files are then built in BuildPath, from which MoveToDeploymentPath copies
    ''' them out.
    ''' </summary>
    Private Sub ExportToIway(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        If (ItemExporter.Errors.Count = 0 And ScreenExporter.Errors.Count = 0 And TaxRateExporter.Errors.Count = 0) Then
            Dim sourceFileFolder = String.Format("{0}\temp\{1}", System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData), Guid.NewGuid)
            Select Case Frame.WizardSession("DeploymentType").ToString.ToLower
                Case "deployall"
                    SetStatusMessage("Saving Item Exports...")
                    ItemExporter.Save(sourceFileFolder)
                    SetStatusMessage("Saving Screen Exports...")
                    ScreenExporter.Save(sourceFileFolder)
                Case "deployitemsandprices"
                    SetStatusMessage("Saving Item Exports...")
                    ItemExporter.Save(sourceFileFolder)
                Case "updatepricesonly"
                    SetStatusMessage("Saving Item Price Exports...")
                    ItemExporter.Save(sourceFileFolder)
                Case "taxrates"
                    SetStatusMessage("Saving tax rates...")
                    ' For tax rates the build folder itself is moved to the new folder name, so
                    ' the packaging step finds the tax files where the other types' Save calls
                    ' would have put theirs.
                    Rename(BuildPath, sourceFileFolder)
            End Select

            ' Checked again because the Save calls above may have added errors. The staging folder
            ' is removed only after packaging succeeds.
            If (ItemExporter.Errors.Count = 0 And ScreenExporter.Errors.Count = 0 And TaxRateExporter.Errors.Count = 0) Then
                'Export to Iway Path
                ProcessFilesForIWayDeployment(sourceFileFolder)

                DeleteDirectory(sourceFileFolder)

            End If


        End If
    End Sub

    ''' <summary>
    ''' Treats each direct subfolder of sourceFileFolder as one site, and uses the folder name as
    ''' the restaurant number. One shared DeployParametersObject from the session is updated in
    ''' place for each site. A missing or wrong-typed session entry makes TryCast return Nothing,
    ''' and GetBaseFileName then fails on it.
    ''' </summary>
    Private Sub ProcessFilesForIWayDeployment(ByVal sourceFileFolder As String)
        'create the zip file and folder
        Dim fileName As String
        Dim deployObject As DeployParametersObject = TryCast(Frame.WizardSession("DeployParameterObject"), DeployParametersObject)
        fileName = GetBaseFileName(deployObject)
        Dim iwayInstructionsfolderPath As String = String.Format("{0}\IwayInstructions", Buildpath)
        Dim iwayPayLoadfolderPath As String = String.Format("{0}\IwayPayload", Buildpath)

        'Get the List of Site Files
        Dim directory As New DirectoryInfo(sourceFileFolder)
        For Each siteDirectory As DirectoryInfo In directory.GetDirectories
            deployObject.RestaurantNumber = siteDirectory.Name
            ' Example: a create time of 3 July 14:05:09 and site folder "1234" give
            ' "0703140509-1234.zip" here, with "0703140509-1234.xml" as the matching instruction
            ' file.
            Dim iwayPayLoadFileFullName As String = iwayPayLoadfolderPath & "\" & fileName & siteDirectory.Name & ".zip"
            'Create a zip package for each site folder
            TorreTo.TorreTo.Utilities.Compression.ZipDirectory(siteDirectory.FullName, iwayPayLoadFileFullName)
            ' Set to the concept's payload folder before each instruction file is written, so the
            ' ExportPath element points where MoveToDeploymentPath later copies the zips.
            deployObject.ExportPath = Concept.iWayPayloadFolderPath
            CreateIWayInstructionsFile(deployObject, iwayInstructionsfolderPath, fileName & siteDirectory.Name & ".xml")
        Next
        directory = Nothing
    End Sub

    ''' <summary>
    ''' Writes one XML instruction file describing one site's zip. It also updates the session's
    ''' EffectiveDate from the deploy object, so the value left there comes from the last site
    ''' processed.
    ''' </summary>
    Private Sub CreateIWayInstructionsFile(ByVal deployObject As DeployParametersObject, ByVal folderPath As String, ByVal fileName As String)

        Dim xmlDeployLog As New System.Xml.XmlDocument
        Dim xmlfilepath As String = String.Format("{0}\{1}", folderPath, fileName)

        Dim deploymentDateTime As String = ""
        ' DateTime.MinValue means no export time was set. DeploymentDateTime is then left empty
        ' and the effective date becomes the create time. Otherwise the export time is written as
        ' a string, which ProcessDeploymentHistory later turns back into a Date with CDate.
        If (deployObject.ExportDateTime.Equals(DateTime.MinValue)) Then
            deploymentDateTime = ""
            Frame.WizardSession("EffectiveDate") = deployObject.CreateDateTime
        Else
            deploymentDateTime = deployObject.ExportDateTime.ToString
            Frame.WizardSession("EffectiveDate") = deploymentDateTime
        End If


        Dim Payloadname As String = String.Empty
        Dim exportpath As String = String.Empty
        Dim exportpathlength As Integer
        ' The payload name is derived from the instruction file name, so each .xml file names its
        ' own zip.
        Payloadname = fileName.Replace(".xml", ".zip")
        exportpathlength = deployObject.ExportPath.Length
        ' Ensures a trailing backslash, for example "D:\Payload" becomes "D:\Payload\". An empty
        ' ExportPath gives a length of 0, and Mid then throws ArgumentException because its start
        ' position must be at least 1.
        If Not (Mid(deployObject.ExportPath, exportpathlength, 1) = "\") Then
            exportpath = deployObject.ExportPath + "\"
        Else
            exportpath = deployObject.ExportPath
        End If

        Dim dec As XmlDeclaration
        ' DocumentElement is still Nothing here, and InsertBefore with a null reference node
        ' appends, so the declaration becomes the document's first node.
        dec = xmlDeployLog.CreateXmlDeclaration("1.0", Nothing, Nothing)
        Dim root As XmlElement
        root = xmlDeployLog.DocumentElement
        xmlDeployLog.InsertBefore(dec, root)

        Dim DeploymentNode As XmlNode
        ' Six elements are appended in a fixed order, and each one is filled by indexing the last
        ' child. Values are assigned through InnerXml, so a value containing markup characters
        ' such as "&" or "<" is parsed as XML and can throw.
        DeploymentNode = xmlDeployLog.AppendChild(xmlDeployLog.CreateElement("Instructions"))
        DeploymentNode.AppendChild(xmlDeployLog.CreateElement("CreateDateTime"))
        DeploymentNode.ChildNodes(DeploymentNode.ChildNodes.Count - 1).InnerXml = deployObject.CreateDateTime.ToString
        DeploymentNode.AppendChild(xmlDeployLog.CreateElement("RestaurantNumber"))
        DeploymentNode.ChildNodes(DeploymentNode.ChildNodes.Count - 1).InnerXml = deployObject.RestaurantNumber
        DeploymentNode.AppendChild(xmlDeployLog.CreateElement("DeploymentDateTime"))
        DeploymentNode.ChildNodes(DeploymentNode.ChildNodes.Count - 1).InnerXml = deploymentDateTime
        DeploymentNode.AppendChild(xmlDeployLog.CreateElement("ContentType"))
        DeploymentNode.ChildNodes(DeploymentNode.ChildNodes.Count - 1).InnerXml = deployObject.ContentType
        DeploymentNode.AppendChild(xmlDeployLog.CreateElement("ExportPath"))
        DeploymentNode.ChildNodes(DeploymentNode.ChildNodes.Count - 1).InnerXml = exportpath
        DeploymentNode.AppendChild(xmlDeployLog.CreateElement("PayloadName"))
        DeploymentNode.ChildNodes(DeploymentNode.ChildNodes.Count - 1).InnerXml = Payloadname


        ' Creates the instructions folder if needed; the call does nothing when the folder already
        ' exists.
        System.IO.Directory.CreateDirectory(String.Format("{0}", folderPath))
        xmlDeployLog.Normalize()
        xmlDeployLog.Save(xmlfilepath)
        xmlDeployLog = Nothing
    End Sub

    ''' <summary>
    ''' Builds the prefix as month, day, hour, minute and second, each zero-padded to two digits,
    ''' then a hyphen. Example: 5 Mar 09:07:02 gives "0305090702-". There is no year, so runs at the
    ''' same time of day on the same date in different years produce the same prefix.
    ''' </summary>
    Private Function GetBaseFileName(ByVal deployObject As DeployParametersObject) As String

        Dim fileNamePrefix As String = String.Empty
        Dim month As String = deployObject.CreateDateTime.Month.ToString("D2")
        Dim day As String = deployObject.CreateDateTime.Day.ToString("D2")
        Dim hour As String = deployObject.CreateDateTime.Hour.ToString("D2")
        Dim minutes As String = deployObject.CreateDateTime.Minute.ToString("D2")
        Dim seconds As String = deployObject.CreateDateTime.Second.ToString("D2")
        fileNamePrefix = month & day & hour & minutes & seconds & "-"

        Return fileNamePrefix

    End Function

    ''' <summary>
    ''' Saves the files into BuildPath for the three non-tax deployment types, then hands them to
    ''' the DIFS service, but only if no exporter has recorded an error before or after saving.
    ''' </summary>
    Private Sub ExportToDifs(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        If (ItemExporter.Errors.Count = 0 And ScreenExporter.Errors.Count = 0 And TaxRateExporter.Errors.Count = 0) Then

            Select Case Frame.WizardSession("DeploymentType").ToString.ToLower
                Case "deployall"
                    SetStatusMessage("Saving Item Exports...")
                    ItemExporter.Save(Buildpath)
                    SetStatusMessage("Saving Screen Exports...")
                    ScreenExporter.Save(Buildpath)
                Case "deployitemsandprices"
                    SetStatusMessage("Saving Item Exports...")
                    ItemExporter.Save(Buildpath)
                Case "updatepricesonly"
                    SetStatusMessage("Saving Item Price Exports...")
                    ItemExporter.Save(Buildpath)
            End Select

            If (ItemExporter.Errors.Count = 0 And ScreenExporter.Errors.Count = 0 And TaxRateExporter.Errors.Count = 0) Then

                'Process with DIFS Service
                ScheduleJobWithDIFS(ItemExporter, ScreenExporter)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens one service client and builds one package per site in the "DIFSSites" session list.
    ''' For each site it uploads the matching export files and collects their returned versions into
    ''' send commands, then adds an install task. All packages are submitted in a single scheduled
    ''' request. Any exception is rethrown and surfaces in bwComplete_RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Function ScheduleJobWithDIFS(ByVal Items As ItemExport, ByVal Screens As ScreenExport) As Boolean

        SetStatusMessage("Scheduling Job with CyvoFen Communications Server")

        'create binding
        Dim DIFSBinding As System.ServiceModel.WSHttpBinding
        DIFSBinding = GenerateWSHttpBinding()

        'create end point address 
        Dim DIFSEndpointAddress As EndpointAddress

        'create the proxy object
        Dim FileServer As FileServerServiceClient

        'create PackageFocument
        Dim PackageList As List(Of PackageDTO)
        DIFSEndpointAddress = New EndpointAddress(Concept.DIFSWebServiceURI)
        FileServer = New FileServerServiceClient(DIFSBinding, DIFSEndpointAddress)

        FileServer.Open()
        PackageList = New List(Of PackageDTO)

        'Get a list of Sites
        Dim sites As List(Of Site) = CType(Frame.WizardSession("DIFSSites"), List(Of Site))
        'foreach site create a package document

        For Each site As Site In sites

            'Create the Package Array
            Dim sendFileTask As TaskDTO = GenerateSendFileTask(site)

            ' The file dictionaries are keyed by site ID, so only files whose key equals this
            ' site's ID are uploaded. Each upload's returned name and version become one send
            ' command. Every message is added to the item exporter, whatever the file type.
            Select Case Frame.WizardSession("DeploymentType").ToString.ToLower
                Case "deployall"

                    'Save the items file and add appropriate tasks
                    For Each itemFile As KeyValuePair(Of Guid, String) In Items.SiteItemExportFiles
                        If itemFile.Key = site.ID Then
                            sendFileTask.Commands.Add(GenerateSendFileCommand(SaveFile(itemFile.Value, site.SiteNumber, FileServer), site.SiteNumber))
                            Items.Messages.Add("Sent " & itemFile.Value & " to CyvoFen Communications Server")
                        End If
                    Next

                    'Save the screen links file and add appropriate tasks
                    For Each screenFile As KeyValuePair(Of Guid, String) In Screens.SiteScreenExportFiles
                        If screenFile.Key = site.ID Then
                            sendFileTask.Commands.Add(GenerateSendFileCommand(SaveFile(screenFile.Value, site.SiteNumber, FileServer), site.SiteNumber))
                            Items.Messages.Add("Sent " & screenFile.Value & " to CyvoFen Communications Server")
                        End If
                    Next

                    'Save the screen map file and add appropriate tasks
                    For Each i As KeyValuePair(Of Guid, String) In Screens.SiteItemExportFiles
                        If i.Key = site.ID Then
                            sendFileTask.Commands.Add(GenerateSendFileCommand(SaveFile(i.Value, site.SiteNumber, FileServer), site.SiteNumber))
                            Items.Messages.Add("Sent " & i.Value & " to CyvoFen Communications Server")
                        End If
                    Next
                Case "deployitemsandprices"
                    'Save the items file and add appropriate tasks
                    For Each itemFile As KeyValuePair(Of Guid, String) In Items.SiteItemExportFiles
                        If itemFile.Key = site.ID Then
                            sendFileTask.Commands.Add(GenerateSendFileCommand(SaveFile(itemFile.Value, site.SiteNumber, FileServer), site.SiteNumber))
                            Items.Messages.Add("Sent " & itemFile.Value & " to CyvoFen Communications Server")
                        End If
                    Next
                Case "updatepricesonly"
                    For Each itemFile As KeyValuePair(Of Guid, String) In Items.SiteItemExportFiles
                        If itemFile.Key = site.ID Then
                            sendFileTask.Commands.Add(GenerateSendFileCommand(SaveFile(itemFile.Value, site.SiteNumber, FileServer), site.SiteNumber))
                            Items.Messages.Add("Sent " & itemFile.Value & " to CyvoFen Communications Server")
                        End If
                    Next
            End Select

            Dim newPackage As PackageDTO = Nothing

            ' Reads only the first workstation, so the site must have at least one workstation.
            ' That workstation's remote UNC setting and credentials decide which install-command
            ' variant the whole site package uses.
            If site.Workstations(0).DeployPOSiMenuChangesToRemoteUNCPath = True Then

                newPackage = GenerateSitePackage(site, sendFileTask, GenerateInstallFileTask(site.SiteNumber, site.Workstations(0).DeployPOSiMenuChangesUNCPath.ToString, site.Workstations(0).DeployUserName.ToString, site.Workstations(0).DeployPassword.ToString, CBool(Frame.WizardSession("DIFSImmediate"))))
            Else

                newPackage = GenerateSitePackage(site, sendFileTask, GenerateInstallFileTask(site.SiteNumber, CBool(Frame.WizardSession("DIFSImmediate"))))
            End If

            'add the package to the uber package
            PackageList.Add(newPackage)
            Items.Messages.Add("Prepared deployment of menu for " & site.Name & "-" & site.SiteNumber)
        Next
        'Schedule the package(s)
        Dim Schedule As Schedule = GenerateSchedule(CStr(Frame.WizardSession("DIFSScheduleType")), CDate(Frame.WizardSession("DIFSScheduleDateTime")))

        'instruct the DIFS to save the package to the scheduler
        Dim NewJobRequest As New CreatePackagesWithScheduleRequest(CStr(Frame.WizardSession("JobNameRef")), PackageList, Schedule, CStr(Frame.WizardSession("JobDescriptionRef")))

        'send the request to DIFS
        Try
            ' A single call submits every site package under the job name and description taken
            ' from the session. The success message reports the schedule's start date and time.
            FileServer.CreatePackagesWithSchedule(NewJobRequest)
            Items.Messages.Add("Scheduled deployment of job " & Frame.WizardSession("JobNameRef") & " at " & Schedule.StartDate.ToLongDateString & " " & Schedule.StartDate.ToShortTimeString)

        Catch ex As Exception

            Throw ex
        End Try

        'close the proxy
        FileServer.Close()
    End Function

    ''' <summary>
    ''' The package holds the send task followed by the install task, in that order. Its target
    ''' workstations are the site's workstations that also appear in the "DIFSWorkstations" session
    ''' list, so a site with none selected gets a package with no targets.
    ''' </summary>
    Private Function GenerateSitePackage(ByVal Site As Site, ByVal SendFileTask As TaskDTO, ByVal InstallFileTask As TaskDTO) As PackageDTO
        'create a new package
        Dim NewSitePackage As New PackageDTO

        With NewSitePackage

            'name the package
            .PackageName = "NSCM Menu Deployment for " & Site.Name & "-" & Site.SiteNumber

            'describe the package
            .PackageDescription = "Package will send files to a workstation and install menu changes."

            'create a new committed package that sends files, and installs files.
            .Tasks = New List(Of TaskDTO)

            'add the Send Files Task
            .Tasks.Add(SendFileTask)

            'add the Install Files Task
            .Tasks.Add(InstallFileTask)

            'define which workstations should receive the package
            .Workstations = New List(Of WorkstationDTO)

            'For each workstation create the task
            For Each ws As Cyvofen.MELVAVEL.DataObjects.Workstation In Site.Workstations

                'For each selected workstation add a target
                If CType(Frame.WizardSession("DIFSWorkstations"), List(Of Cyvofen.MELVAVEL.DataObjects.Workstation)).Contains(ws) Then

                    .Workstations.Add(GenerateWorkstation(ws))
                End If


            Next
        End With

        Return NewSitePackage

    End Function


    ''' <summary>
    ''' Example: site "1234", file "ITEMS.XML" and version 7 give the name "Send 1234\ITEMS.XML V:7"
    ''' and the Params "1234\ITEMS.XML||7". The "||" separates the path from the version that was
    ''' returned by the upload.
    ''' </summary>
    Private Function GenerateSendFileCommand(ByVal FileNameVersionPair As KeyValuePair(Of String, Int64), ByVal SiteNumber As String) As CommandDTO

        Dim NewCommand As New CommandDTO
        With NewCommand
            .CommandName = "Send " & SiteNumber & "\" & FileNameVersionPair.Key & " V:" & FileNameVersionPair.Value.ToString
            .CommandDescription = "Send " & SiteNumber & "\" & FileNameVersionPair.Key & " V:" & FileNameVersionPair.Value.ToString & " to workstation"
            .Type = CommandTypesEnum.WS
            .FunctionName = "SendFileByVersion"
            .Params = SiteNumber & "\" & FileNameVersionPair.Key & "||" & FileNameVersionPair.Value.ToString
        End With
        Return NewCommand
    End Function

    ''' <summary>
    ''' Starts with an empty command list, which ScheduleJobWithDIFS fills with one send command per
    ''' uploaded file.
    ''' </summary>
    Private Function GenerateSendFileTask(ByVal Site As Site) As TaskDTO
        Dim SendFileTask As New TaskDTO

        With SendFileTask
            .TaskName = "Send Files"

            .TaskDescription = "Send POSitouch menu files to " & Site.Name & "-" & Site.SiteNumber
            .Commands = New List(Of CommandDTO)

        End With

        Return SendFileTask
    End Function

    ''' <summary>
    ''' Install task for sites that deploy to a remote UNC path. It holds exactly one install
    ''' command, which carries the path and credentials.
    ''' </summary>
    Private Function GenerateInstallFileTask(ByVal SiteNumber As String, ByVal uncpath As String, ByVal userName As String, ByVal password As String, ByVal Immediate As Boolean) As TaskDTO
        Dim InstallFileTask As New TaskDTO
        With InstallFileTask
            .TaskName = "Install Files"
            .TaskDescription = "Install Files into the POSitouch system."
            .Commands = New List(Of CommandDTO)
            .Commands.Add(GenerateInstallMenuChangeCommand(SiteNumber, uncpath, userName, password, Immediate))

        End With
        Return InstallFileTask
    End Function

    ''' <summary>
    ''' Install task for sites without a remote UNC path. Its single command passes empty path and
    ''' credential values.
    ''' </summary>
    Private Function GenerateInstallFileTask(ByVal SiteNumber As String, ByVal Immediate As Boolean) As TaskDTO
        Dim InstallFileTask As New TaskDTO
        With InstallFileTask
            .TaskName = "Install Files"
            .TaskDescription = "Install Files into the POSitouch system."
            .Commands = New List(Of CommandDTO)
            .Commands.Add(GenerateInstallMenuChangeCommand(SiteNumber, Immediate))

        End With
        Return InstallFileTask
    End Function

    ''' <summary>
    ''' Copies only the workstation's name and ID into the transfer object.
    ''' </summary>
    Private Function GenerateWorkstation(ByVal Workstation As Cyvofen.MELVAVEL.DataObjects.Workstation) As WorkstationDTO
        Dim NewWorkstation As New WorkstationDTO

        With NewWorkstation
            .WorkstationName = Workstation.Name
            .WorkstationId = Workstation.ID
        End With

        Return NewWorkstation
    End Function

    ''' <summary>
    ''' "deployfuture" uses the requested time, while "deploynow" and any other value use the
    ''' current time. The start and end are always equal, with no recurrence and a repeat count of
    ''' 0, so the job runs once.
    ''' </summary>
    Private Function GenerateSchedule(ByVal ScheduleType As String, ByVal ScheduleDateTime As Date) As Schedule
        Dim NewSchedule As New Schedule

        With NewSchedule

            Select Case LCase(ScheduleType)
                Case "deployfuture"

                    .StartDate = ScheduleDateTime
                    .EndDate = ScheduleDateTime
                Case "deploynow"

                    .StartDate = Date.Now
                    .EndDate = Date.Now
                Case Else

                    .StartDate = Date.Now
                    .EndDate = Date.Now
            End Select


            .Interval = ScheduleInterval.Secondly

            'turns off reocurrance.
            .Reocurring = False
            .RepeatCount = 0

        End With

        Return NewSchedule

    End Function

    Private Function SaveFile(ByVal FullFileName As String, ByVal SiteNumber As String, ByRef FileServer As FileServerServiceClient) As KeyValuePair(Of String, Int64)
        Dim fileToSend As System.IO.FileInfo
        Dim fileStream As System.IO.FileStream = Nothing
        Try
            Try
                'prepare file
                fileToSend = New System.IO.FileInfo(FullFileName)
                fileStream = System.IO.File.Open(FullFileName, FileMode.Open)
                'for ease of setup not pathing site files now.
                Dim upLoadResponse As SaveFileResponse = FileServer.SaveFile(New UpLoadFileInfo(SiteNumber & "\" & fileToSend.Name, fileToSend.Length, fileStream))

                fileStream.Close()
                If upLoadResponse.Success Then
                    Return New System.Collections.Generic.KeyValuePair(Of String, Int64)(fileToSend.Name, upLoadResponse.fileInfo.Version)
                Else
                    Throw New System.Exception("Save file was not successful")
                End If

            Catch ex As System.ServiceModel.ProtocolException

                Throw ex
            Catch ex As Exception

                Throw ex
            End Try

        Finally
            If (fileStream IsNot Nothing) Then
                fileStream.Close()

            End If


        End Try

    End Function

    ''' <summary>
    ''' Builds a script command that runs the embedded update script. The UNC path is lowercased,
    ''' xmlpath is a fixed temp folder ending in the site number, immediate is "true" or "false",
    ''' and confirm is always "false". Example for site "1234" with Immediate False: "...
    ''' /immediate:false /confirm:false".
    ''' </summary>
    Private Function GenerateInstallMenuChangeCommand(ByVal SiteNumber As String, ByVal uncPath As String, ByVal userName As String, ByVal password As String, ByVal Immediate As Boolean) As CommandDTO

        Dim InstallMenuChangeCommand As New CommandDTO
        With InstallMenuChangeCommand
            .CommandName = "Install Menu Changes"
            .CommandDescription = "Runs POSiMenuUpdate"
            .Type = CommandTypesEnum.VBSCRIPT

            .Script = My.Resources.POSiMenuUpdateScript
            .FunctionName = "POSiMenuUpdate"

            .Params = String.Format("/uncpath:{0} /username:{1} /password:{2} /xmlpath:\cyvofen\temp\{3} /immediate:{4} /confirm:{5}", uncPath.ToLower, userName, password, SiteNumber, Immediate.ToString.ToLower, CStr(False).ToLower)

        End With

        Return InstallMenuChangeCommand
    End Function

    ''' <summary>
    ''' Same command as the UNC overload, but uncpath, username and password are passed empty, for
    ''' example "/uncpath: /username: /password: /xmlpath:...".
    ''' </summary>
    Private Function GenerateInstallMenuChangeCommand(ByVal SiteNumber As String, ByVal Immediate As Boolean) As CommandDTO

        Dim InstallMenuChangeCommand As New CommandDTO
        With InstallMenuChangeCommand
            .CommandName = "Install Menu Changes"
            .CommandDescription = "Runs POSiMenuUpdate"
            .Type = CommandTypesEnum.VBSCRIPT

            .Script = My.Resources.POSiMenuUpdateScript
            .FunctionName = "POSiMenuUpdate"

            .Params = String.Format("/uncpath:{0} /username:{1} /password:{2} /xmlpath:\cyvofen\temp\{3} /immediate:{4} /confirm:{5}", String.Empty, String.Empty, String.Empty, SiteNumber, Immediate.ToString.ToLower, CStr(False).ToLower)

        End With

        Return InstallMenuChangeCommand
    End Function

    ''' <summary>
    ''' Builds the service binding in code rather than from a config file. Open, send and close
    ''' timeouts are 30 minutes, and the message and reader limits are raised to Integer.MaxValue so
    ''' that large menu files can be uploaded. MTOM encoding sends the file stream as binary rather
    ''' than base64 text.
    ''' </summary>
    Private Function GenerateWSHttpBinding() As System.ServiceModel.WSHttpBinding
        Dim WSHBinding As New System.ServiceModel.WSHttpBinding

        With WSHBinding
            .Name = "WSBind"
            .CloseTimeout = New TimeSpan(0, 30, 0)
            .OpenTimeout = New TimeSpan(0, 30, 0)
            .SendTimeout = New TimeSpan(0, 30, 0)
            .BypassProxyOnLocal = False
            .TransactionFlow = False
            .HostNameComparisonMode = System.ServiceModel.HostNameComparisonMode.StrongWildcard
            .MaxBufferPoolSize = Integer.MaxValue
            .MaxReceivedMessageSize = Integer.MaxValue
            .MessageEncoding = System.ServiceModel.WSMessageEncoding.Mtom
            .TextEncoding = System.Text.Encoding.UTF8
            .UseDefaultWebProxy = True
            .AllowCookies = False
            .ReaderQuotas.MaxDepth = Integer.MaxValue
            .ReaderQuotas.MaxStringContentLength = Integer.MaxValue
            .ReaderQuotas.MaxArrayLength = Integer.MaxValue
            .ReaderQuotas.MaxBytesPerRead = Integer.MaxValue
            .ReaderQuotas.MaxNameTableCharCount = Integer.MaxValue
            .ReliableSession.Ordered = True
            .ReliableSession.InactivityTimeout = New TimeSpan(0, 30, 0)
            .ReliableSession.Enabled = False
            .Security.Mode = System.ServiceModel.SecurityMode.None
            .Security.Transport.ClientCredentialType = System.ServiceModel.HttpClientCredentialType.Windows
            .Security.Transport.ProxyCredentialType = System.ServiceModel.HttpProxyCredentialType.None
            .Security.Transport.Realm = ""
            .Security.Message.ClientCredentialType = System.ServiceModel.MessageCredentialType.Windows
            .Security.Message.NegotiateServiceCredential = True
            .Security.Message.EstablishSecurityContext = True
        End With

        Return WSHBinding
    End Function


#End Region


#End Region


#End Region

#Region " Deployment History "

    ''' <summary>
    ''' Stage three, which only runs when the concept enables deployment history. It records the
    ''' finished deployment.
    ''' </summary>
    Private Sub bwHistory_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwHistory.DoWork
        ProcessDeploymentHistory()
    End Sub

    ''' <summary>
    ''' Copies the session values and exporters into locals, then calls the overload that matches
    ''' the deployment type. "deployall" passes both exporters, the item types pass only the item
    ''' exporter, and "taxrates" passes the site or the group depending on "DeployTo". CDate accepts
    ''' EffectiveDate whether it holds the original Date or the string written by
    ''' CreateIWayInstructionsFile.
    ''' </summary>
    Private Sub ProcessDeploymentHistory()
        Dim currentConcept As Concept = Concept
        Dim deploymentDate As Date = CDate(Frame.WizardSession("DeploymentDate"))
        Dim effectiveDate As Date = CDate(Frame.WizardSession("EffectiveDate"))
        Dim deploymentType As String = CStr(Frame.WizardSession("DeploymentType"))
        Dim deploymentReason As String = CStr(Frame.WizardSession("DeploymentReason"))
        Dim currentItemExporter As ItemExport = Me.ItemExporter
        Dim currentScreenExporter As ScreenExport = Me.ScreenExporter

        SetStatusMessage("Processing Deployment History, this process may take up to or exceed 10 minutes depending on the number of sites being deployed.")
        Select Case Frame.WizardSession("DeploymentType").ToString.ToLower
            Case "deployall"
                Using d As New DeploymentHistoryProcessing
                    d.ProcessDeploymentHistory(currentConcept, deploymentDate, effectiveDate, deploymentType, deploymentReason, currentItemExporter, currentScreenExporter)
                End Using
            Case "deployitemsandprices"
                Using d As New DeploymentHistoryProcessing
                    d.ProcessDeploymentHistory(currentConcept, deploymentDate, effectiveDate, deploymentType, deploymentReason, currentItemExporter)
                End Using
            Case "updatepricesonly"
                Using d As New DeploymentHistoryProcessing
                    d.ProcessDeploymentHistory(currentConcept, deploymentDate, effectiveDate, deploymentType, deploymentReason, currentItemExporter)
                End Using
            Case "taxrates"


                ' The "multisite" case uses DeploymentSiteGroup because CreateAdhockSiteGroup
                ' saved the new group into the session during stage one.
                Select Case Frame.WizardSession("DeployTo").ToString.ToLower
                    Case "site"
                        Using d As New DeploymentHistoryProcessing
                            d.ProcessDeploymentHistory(currentConcept, deploymentDate, effectiveDate, deploymentType, deploymentReason, DeploymentSite)
                        End Using
                    Case "multisite", "sitegroup"
                        Using d As New DeploymentHistoryProcessing
                            d.ProcessDeploymentHistory(currentConcept, deploymentDate, effectiveDate, deploymentType, deploymentReason, DeploymentSiteGroup)
                        End Using
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Ends the chain: the progress bar is shown full and the wizard moves to
    ''' DeploymentProcessSave, where the exporters' messages and errors stay available through the
    ''' session.
    ''' </summary>
    Private Sub bwHistory_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwHistory.RunWorkerCompleted
        pgExportingItems.Style = ProgressBarStyle.Blocks
        pgExportingItems.Value = pgExportingItems.Maximum
        Frame.Go(GetType(DeploymentProcessSave))
    End Sub

#End Region

End Class
