' Exposes every operation of the IFileServerService contract through the channel held by the
' ClientBase parent, each in three shapes: a blocking call, a Begin/End pair built on
' IAsyncResult, and an event-based XxxAsync method paired with an XxxCompleted event. The blocking
' and Begin/End shapes go straight to MyBase.Channel. The event shape runs through
' ClientBase.InvokeAsync: XxxAsync packs the request into a one-element array and passes three
' delegates; InvokeAsync calls OnBeginXxx, which unpacks the request and calls BeginXxx; then
' OnEndXxx, which calls EndXxx and wraps the reply in a one-element array; then it posts
' OnXxxCompleted, which raises the event. Apart from the channel, the only per-instance state is
' those delegate fields, filled on the first call of each XxxAsync and reused by later calls.
Namespace FileServer
    
    ''' <summary>
    ''' Proxy for IFileServerService that inherits channel creation, opening and the InvokeAsync
    ''' machinery from ClientBase. It implements the contract interface itself, so callers can hold
    ''' it wherever an IFileServerService is expected. DebuggerStepThrough makes the debugger step
    ''' over these forwarding members rather than into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class FileServerServiceClient
        Inherits System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService)
        Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService
        
        ''' <summary>
        ''' Start adapter for SendFileByVersionAsync. It stays Nothing until the first such call,
        ''' then points at OnBeginSendFileByVersion for the life of this client.
        ''' </summary>
        Private onBeginSendFileByVersionDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Finish adapter handed to InvokeAsync together with the start adapter. Once set, it
        ''' targets OnEndSendFileByVersion, which turns the reply into the Results array.
        ''' </summary>
        Private onEndSendFileByVersionDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Completion callback that InvokeAsync posts back through the captured synchronization
        ''' context. It is bound to OnSendFileByVersionCompleted on first use.
        ''' </summary>
        Private onSendFileByVersionCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached BeginOperationDelegate for SendFileAsync, created lazily so clients that never
        ''' use the event-based form never allocate it.
        ''' </summary>
        Private onBeginSendFileDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Cached EndOperationDelegate for SendFileAsync; it ends the DownloadFileRequest call and
        ''' boxes the DownLoadFileInfo reply.
        ''' </summary>
        Private onEndSendFileDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Cached posting callback that raises SendFileCompleted once InvokeAsync has the outcome
        ''' of a SendFile call.
        ''' </summary>
        Private onSendFileCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Lazily set start adapter that lets InvokeAsync begin SendFileByDate from an Object array
        ''' holding a DownloadFileDateRequest.
        ''' </summary>
        Private onBeginSendFileByDateDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Lazily set finish adapter that lets InvokeAsync collect the DownLoadFileByDateInfo reply
        ''' of SendFileByDate.
        ''' </summary>
        Private onEndSendFileByDateDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Lazily set callback through which the SendFileByDate outcome reaches
        ''' SendFileByDateCompleted subscribers.
        ''' </summary>
        Private onSendFileByDateCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Start adapter reused by every SaveFileAsync call after the first; it unpacks the
        ''' UpLoadFileInfo request.
        ''' </summary>
        Private onBeginSaveFileDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Finish adapter reused by every SaveFileAsync call after the first; it yields the
        ''' SaveFileResponse.
        ''' </summary>
        Private onEndSaveFileDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Posting callback reused by every SaveFileAsync call after the first; it raises
        ''' SaveFileCompleted.
        ''' </summary>
        Private onSaveFileCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginGetFileListing once GetFileListingAsync has run. Nothing before that means
        ''' the event path has not been used yet.
        ''' </summary>
        Private onBeginGetFileListingDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndGetFileListing once GetFileListingAsync has run; InvokeAsync calls it when
        ''' the Begin call completes.
        ''' </summary>
        Private onEndGetFileListingDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Holds OnGetFileListingCompleted once GetFileListingAsync has run; InvokeAsync posts it
        ''' with the completion args.
        ''' </summary>
        Private onGetFileListingCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Begin-side delegate for GetFileInfoAsync, assigned on first use and shared by concurrent
        ''' calls on this client.
        ''' </summary>
        Private onBeginGetFileInfoDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' End-side delegate for GetFileInfoAsync, assigned on first use; it turns the
        ''' GetFileInfoResponse into a one-element array.
        ''' </summary>
        Private onEndGetFileInfoDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Completion delegate for GetFileInfoAsync, assigned on first use; it runs on the context
        ''' captured when the call started.
        ''' </summary>
        Private onGetFileInfoCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' InvokeAsync start hook for SendUpdatedFile; it is filled the first time
        ''' SendUpdatedFileAsync is called.
        ''' </summary>
        Private onBeginSendUpdatedFileDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' InvokeAsync finish hook for SendUpdatedFile; it is filled at the same moment as the
        ''' start hook.
        ''' </summary>
        Private onEndSendUpdatedFileDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' InvokeAsync completion hook for SendUpdatedFile, which fires SendUpdatedFileCompleted.
        ''' </summary>
        Private onSendUpdatedFileCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached start adapter for GetJobAsync, mapping an Object array back to a GetJobRequest.
        ''' </summary>
        Private onBeginGetJobDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Cached finish adapter for GetJobAsync, mapping the GetJobResponse into an Object array.
        ''' </summary>
        Private onEndGetJobDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Cached completion callback for GetJobAsync, mapping InvokeAsync's args onto
        ''' GetJobCompletedEventArgs.
        ''' </summary>
        Private onGetJobCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Start adapter for GetJobByWorkStationAsync. Like the other adapters, it is created only
        ''' when first needed and is never reset.
        ''' </summary>
        Private onBeginGetJobByWorkStationDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Finish adapter for GetJobByWorkStationAsync; it delivers the GetJobByWorkStationResponse
        ''' as Results.
        ''' </summary>
        Private onEndGetJobByWorkStationDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Completion callback for GetJobByWorkStationAsync; it raises GetJobByWorkStationCompleted
        ''' when handlers exist.
        ''' </summary>
        Private onGetJobByWorkStationCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate InvokeAsync uses to begin GetJobs; it is bound to OnBeginGetJobs on the first
        ''' GetJobsAsync call.
        ''' </summary>
        Private onBeginGetJobsDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Delegate InvokeAsync uses to end GetJobs; it is bound to OnEndGetJobs on the first
        ''' GetJobsAsync call.
        ''' </summary>
        Private onEndGetJobsDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Delegate InvokeAsync posts when GetJobs finishes; it is bound to OnGetJobsCompleted on
        ''' the first GetJobsAsync call.
        ''' </summary>
        Private onGetJobsCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Lazily built begin adapter for GetJobsByWorkStationsAsync that casts inValues(0) to
        ''' GetJobsByWorkStationsRequest.
        ''' </summary>
        Private onBeginGetJobsByWorkStationsDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Lazily built end adapter for GetJobsByWorkStationsAsync that boxes the
        ''' GetJobsByWorkStationsResponse.
        ''' </summary>
        Private onEndGetJobsByWorkStationsDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Lazily built posting callback for GetJobsByWorkStationsAsync that fires the matching
        ''' Completed event.
        ''' </summary>
        Private onGetJobsByWorkStationsCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Start adapter shared by all GetJobScheduleAsync calls on this instance.
        ''' </summary>
        Private onBeginGetJobScheduleDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Finish adapter shared by all GetJobScheduleAsync calls on this instance.
        ''' </summary>
        Private onEndGetJobScheduleDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Completion callback shared by all GetJobScheduleAsync calls on this instance.
        ''' </summary>
        Private onGetJobScheduleCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Begin hook for SaveJobScheduleAsync, set the first time the method runs.
        ''' </summary>
        Private onBeginSaveJobScheduleDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' End hook for SaveJobScheduleAsync; it passes the SaveJobScheduleResponse on as Results.
        ''' </summary>
        Private onEndSaveJobScheduleDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Completion hook for SaveJobScheduleAsync; it surfaces the outcome through
        ''' SaveJobScheduleCompleted.
        ''' </summary>
        Private onSaveJobScheduleCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached start delegate for SaveJobAsync, pointing at OnBeginSaveJob after first use.
        ''' </summary>
        Private onBeginSaveJobDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Cached end delegate for SaveJobAsync, pointing at OnEndSaveJob after first use.
        ''' </summary>
        Private onEndSaveJobDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Cached completion delegate for SaveJobAsync, pointing at OnSaveJobCompleted after first
        ''' use.
        ''' </summary>
        Private onSaveJobCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Start adapter for CreatePackagesWithScheduleAsync; it unboxes the
        ''' CreatePackagesWithScheduleRequest that InvokeAsync passes in.
        ''' </summary>
        Private onBeginCreatePackagesWithScheduleDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Finish adapter for CreatePackagesWithScheduleAsync; it boxes the
        ''' CreatePackagesWithScheduleResponse for InvokeAsync.
        ''' </summary>
        Private onEndCreatePackagesWithScheduleDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Completion callback for CreatePackagesWithScheduleAsync; it runs
        ''' OnCreatePackagesWithScheduleCompleted on the caller's context.
        ''' </summary>
        Private onCreatePackagesWithScheduleCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Start adapter for ExecuteJobAsync, created on demand and kept for later calls.
        ''' </summary>
        Private onBeginExecuteJobDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Finish adapter for ExecuteJobAsync, created on demand and kept for later calls.
        ''' </summary>
        Private onEndExecuteJobDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Completion callback for ExecuteJobAsync, created on demand and kept for later calls.
        ''' </summary>
        Private onExecuteJobCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Begin-side hook of the GetPackageStatus event path; it is Nothing until
        ''' GetPackageStatusAsync first runs.
        ''' </summary>
        Private onBeginGetPackageStatusDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' End-side hook of the GetPackageStatus event path; it receives the IAsyncResult from the
        ''' Begin side.
        ''' </summary>
        Private onEndGetPackageStatusDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Posting hook of the GetPackageStatus event path; it raises GetPackageStatusCompleted.
        ''' </summary>
        Private onGetPackageStatusCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate that starts SavePackageStatus for InvokeAsync; it is assigned in
        ''' SavePackageStatusAsync.
        ''' </summary>
        Private onBeginSavePackageStatusDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Delegate that finishes SavePackageStatus for InvokeAsync; it is assigned in
        ''' SavePackageStatusAsync.
        ''' </summary>
        Private onEndSavePackageStatusDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Delegate that reports the SavePackageStatus outcome; it is assigned in
        ''' SavePackageStatusAsync.
        ''' </summary>
        Private onSavePackageStatusCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Start adapter for GetConceptsAsync, created once per client instance.
        ''' </summary>
        Private onBeginGetConceptsDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Finish adapter for GetConceptsAsync, created once per client instance.
        ''' </summary>
        Private onEndGetConceptsDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Completion callback for GetConceptsAsync, created once per client instance.
        ''' </summary>
        Private onGetConceptsCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Begin delegate for GetConceptByIdAsync that turns the boxed argument back into a
        ''' GetConceptByIdRequest.
        ''' </summary>
        Private onBeginGetConceptByIdDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' End delegate for GetConceptByIdAsync that hands GetConceptByIdResponse back in an array.
        ''' </summary>
        Private onEndGetConceptByIdDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Completion delegate for GetConceptByIdAsync that raises GetConceptByIdCompleted.
        ''' </summary>
        Private onGetConceptByIdCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Start adapter of the GetGroupsByConceptId event path, kept so later calls skip delegate
        ''' creation.
        ''' </summary>
        Private onBeginGetGroupsByConceptIdDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Finish adapter of the GetGroupsByConceptId event path, kept so later calls skip delegate
        ''' creation.
        ''' </summary>
        Private onEndGetGroupsByConceptIdDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Completion callback of the GetGroupsByConceptId event path, kept so later calls skip
        ''' delegate creation.
        ''' </summary>
        Private onGetGroupsByConceptIdCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' InvokeAsync begin adapter for GetSitesByGroupId, bound on the first
        ''' GetSitesByGroupIdAsync call.
        ''' </summary>
        Private onBeginGetSitesByGroupIdDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' InvokeAsync end adapter for GetSitesByGroupId, bound on the first GetSitesByGroupIdAsync
        ''' call.
        ''' </summary>
        Private onEndGetSitesByGroupIdDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' InvokeAsync completion callback for GetSitesByGroupId, bound on the first
        ''' GetSitesByGroupIdAsync call.
        ''' </summary>
        Private onGetSitesByGroupIdCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Start adapter for GetWorkstationsBySiteIdAsync; Nothing until first use.
        ''' </summary>
        Private onBeginGetWorkstationsBySiteIdDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Finish adapter for GetWorkstationsBySiteIdAsync; Nothing until first use.
        ''' </summary>
        Private onEndGetWorkstationsBySiteIdDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Completion callback for GetWorkstationsBySiteIdAsync; Nothing until first use.
        ''' </summary>
        Private onGetWorkstationsBySiteIdCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Begin adapter for GetUnRegisteredWorkstationsAsync, cached after its first creation.
        ''' </summary>
        Private onBeginGetUnRegisteredWorkstationsDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' End adapter for GetUnRegisteredWorkstationsAsync, cached after its first creation.
        ''' </summary>
        Private onEndGetUnRegisteredWorkstationsDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Completion callback for GetUnRegisteredWorkstationsAsync, cached after its first
        ''' creation.
        ''' </summary>
        Private onGetUnRegisteredWorkstationsCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Reads the single client endpoint configured for IFileServerService from the application
        ''' configuration. ClientBase throws if it finds none, or more than one, for this contract.
        ''' The channel itself is created on first access to Channel.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a named endpoint element from configuration. Use it when several endpoints are
        ''' configured for this contract and the parameterless form cannot choose between them.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes binding and behaviors from the named configuration entry but replaces its address
        ''' with remoteAddress, given as a URI string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, except that the address is already built as an
        ''' EndpointAddress, which can also carry identity and headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely from a binding and an address supplied in code, so no
        ''' configuration entry is read.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Raised from OnSendFileByVersionCompleted once a SendFileByVersionAsync call ends,
        ''' whether it succeeded, failed or was cancelled. Handlers should check Error before
        ''' reading the result.
        ''' </summary>
        Public Event SendFileByVersionCompleted As System.EventHandler(Of SendFileByVersionCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a SendFileAsync call completes; a failed call still fires it, with Error
        ''' set.
        ''' </summary>
        Public Event SendFileCompleted As System.EventHandler(Of SendFileCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a SendFileByDateAsync call completes; it carries the userState given to that
        ''' call.
        ''' </summary>
        Public Event SendFileByDateCompleted As System.EventHandler(Of SendFileByDateCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a SaveFileAsync call completes; its args hold the SaveFileResponse or the
        ''' error.
        ''' </summary>
        Public Event SaveFileCompleted As System.EventHandler(Of SaveFileCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a GetFileListingAsync call completes, on the context captured when the call
        ''' started.
        ''' </summary>
        Public Event GetFileListingCompleted As System.EventHandler(Of GetFileListingCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a GetFileInfoAsync call completes; it is raised only if at least one handler
        ''' is attached at that moment.
        ''' </summary>
        Public Event GetFileInfoCompleted As System.EventHandler(Of GetFileInfoCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a SendUpdatedFileAsync call completes; its args hold the
        ''' DownLoadUpdatedFileInfo reply or the error.
        ''' </summary>
        Public Event SendUpdatedFileCompleted As System.EventHandler(Of SendUpdatedFileCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a GetJobAsync call completes; its args hold the GetJobResponse or the error.
        ''' </summary>
        Public Event GetJobCompleted As System.EventHandler(Of GetJobCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a GetJobByWorkStationAsync call completes; UserState tells overlapping calls
        ''' apart.
        ''' </summary>
        Public Event GetJobByWorkStationCompleted As System.EventHandler(Of GetJobByWorkStationCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a GetJobsAsync call completes; its args hold the GetJobsResponse or the
        ''' error.
        ''' </summary>
        Public Event GetJobsCompleted As System.EventHandler(Of GetJobsCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a GetJobsByWorkStationsAsync call completes, with the response or the
        ''' failure.
        ''' </summary>
        Public Event GetJobsByWorkStationsCompleted As System.EventHandler(Of GetJobsByWorkStationsCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a GetJobScheduleAsync call completes, with the response or the failure.
        ''' </summary>
        Public Event GetJobScheduleCompleted As System.EventHandler(Of GetJobScheduleCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a SaveJobScheduleAsync call completes, with the response or the failure.
        ''' </summary>
        Public Event SaveJobScheduleCompleted As System.EventHandler(Of SaveJobScheduleCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a SaveJobAsync call completes, with the SaveJobResponse or the failure.
        ''' </summary>
        Public Event SaveJobCompleted As System.EventHandler(Of SaveJobCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a CreatePackagesWithScheduleAsync call completes, with the response or the
        ''' failure.
        ''' </summary>
        Public Event CreatePackagesWithScheduleCompleted As System.EventHandler(Of CreatePackagesWithScheduleCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after an ExecuteJobAsync call completes, with the ExecuteJobResponse or the
        ''' failure.
        ''' </summary>
        Public Event ExecuteJobCompleted As System.EventHandler(Of ExecuteJobCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a GetPackageStatusAsync call completes, with the response or the failure.
        ''' </summary>
        Public Event GetPackageStatusCompleted As System.EventHandler(Of GetPackageStatusCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a SavePackageStatusAsync call completes, with the response or the failure.
        ''' </summary>
        Public Event SavePackageStatusCompleted As System.EventHandler(Of SavePackageStatusCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a GetConceptsAsync call completes, with the GetConceptsResponse or the
        ''' failure.
        ''' </summary>
        Public Event GetConceptsCompleted As System.EventHandler(Of GetConceptsCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a GetConceptByIdAsync call completes, with the response or the failure.
        ''' </summary>
        Public Event GetConceptByIdCompleted As System.EventHandler(Of GetConceptByIdCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a GetGroupsByConceptIdAsync call completes, with the response or the
        ''' failure.
        ''' </summary>
        Public Event GetGroupsByConceptIdCompleted As System.EventHandler(Of GetGroupsByConceptIdCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a GetSitesByGroupIdAsync call completes, with the response or the failure.
        ''' </summary>
        Public Event GetSitesByGroupIdCompleted As System.EventHandler(Of GetSitesByGroupIdCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a GetWorkstationsBySiteIdAsync call completes, with the response or the
        ''' failure.
        ''' </summary>
        Public Event GetWorkstationsBySiteIdCompleted As System.EventHandler(Of GetWorkstationsBySiteIdCompletedEventArgs)
        
        ''' <summary>
        ''' Fires after a GetUnRegisteredWorkstationsAsync call completes, with the response or the
        ''' failure.
        ''' </summary>
        Public Event GetUnRegisteredWorkstationsCompleted As System.EventHandler(Of GetUnRegisteredWorkstationsCompletedEventArgs)
        
        ''' <summary>
        ''' Blocking form: sends the DownloadFileVersionRequest over MyBase.Channel and waits for
        ''' the DownLoadFileByVersionInfo reply. Service faults, timeouts and transport errors
        ''' arrive as exceptions, and a closed channel is opened on first use.
        ''' </summary>
        Public Function SendFileByVersion(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileVersionRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownLoadFileByVersionInfo Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.SendFileByVersion
            Return MyBase.Channel.SendFileByVersion(request)
        End Function
        
        ''' <summary>
        ''' Starts SendFileByVersion without blocking and returns the IAsyncResult, which must later
        ''' be passed to EndSendFileByVersion. callback runs when the reply arrives, and asyncState
        ''' comes back as the result's AsyncState. The Advanced browsable state hides this member
        ''' from default IntelliSense lists.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSendFileByVersion(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileVersionRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginSendFileByVersion
            Return MyBase.Channel.BeginSendFileByVersion(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call begun by BeginSendFileByVersion on this client. It waits if the reply
        ''' has not yet arrived, then returns the reply or rethrows the failure raised during the
        ''' call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSendFileByVersion(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownLoadFileByVersionInfo Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndSendFileByVersion
            Return MyBase.Channel.EndSendFileByVersion(result)
        End Function
        
        ''' <summary>
        ''' Has the BeginOperationDelegate shape so that InvokeAsync can start the call generically.
        ''' inValues is the array built in SendFileByVersionAsync, whose only element is the
        ''' request.
        ''' </summary>
        Private Function OnBeginSendFileByVersion(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Index 0 and the cast rely on SendFileByVersionAsync packing exactly one
            ' DownloadFileVersionRequest. If that packing changes, the cast fails at run time, not
            ' at compile time.
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileVersionRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileVersionRequest)
            Return Me.BeginSendFileByVersion(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Has the EndOperationDelegate shape. InvokeAsync calls it when the Begin call completes
        ''' and keeps the returned array as the Results of the completion args.
        ''' </summary>
        Private Function OnEndSendFileByVersion(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownLoadFileByVersionInfo = Me.EndSendFileByVersion(result)
            ' Results(0) is the DownLoadFileByVersionInfo reply. If EndSendFileByVersion throws,
            ' this line is never reached, and InvokeAsync reports the exception as Error instead.
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Receives the completion args that InvokeAsync posts through its AsyncOperation, so
        ''' handlers run on the context captured when SendFileByVersionAsync was called, such as a
        ''' UI thread.
        ''' </summary>
        Private Sub OnSendFileByVersionCompleted(ByVal state As Object)
            ' SendFileByVersionCompletedEvent is the event's implicit backing delegate. When no
            ' handler is attached, the outcome, including any error, is not surfaced anywhere.
            If (Not (Me.SendFileByVersionCompletedEvent) Is Nothing) Then
                ' state arrives as Object; InvokeAsync fills it with InvokeAsyncCompletedEventArgs
                ' carrying Results, Error, Cancelled and UserState.
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                ' Copies those four values into the typed SendFileByVersionCompletedEventArgs, so
                ' handlers receive this operation's own argument type.
                RaiseEvent SendFileByVersionCompleted(Me, New SendFileByVersionCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts the event-based call with no user state. The completion args then carry Nothing
        ''' in UserState, so overlapping calls cannot be told apart by it.
        ''' </summary>
        Public Sub SendFileByVersionAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileVersionRequest)
            Me.SendFileByVersionAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the outcome arrives only through SendFileByVersionCompleted. userState
        ''' travels unchanged to the event's UserState.
        ''' </summary>
        Public Sub SendFileByVersionAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileVersionRequest, ByVal userState As Object)
            ' The three delegates are built once per client and cached in fields, so repeated
            ' calls reuse them instead of allocating new ones each time.
            If (Me.onBeginSendFileByVersionDelegate Is Nothing) Then
                Me.onBeginSendFileByVersionDelegate = AddressOf Me.OnBeginSendFileByVersion
            End If
            If (Me.onEndSendFileByVersionDelegate Is Nothing) Then
                Me.onEndSendFileByVersionDelegate = AddressOf Me.OnEndSendFileByVersion
            End If
            If (Me.onSendFileByVersionCompletedDelegate Is Nothing) Then
                Me.onSendFileByVersionCompletedDelegate = AddressOf Me.OnSendFileByVersionCompleted
            End If
            ' The request is wrapped in a one-element array because InvokeAsync takes its inputs
            ' as Object(). OnBeginSendFileByVersion reads it back from index 0.
            MyBase.InvokeAsync(Me.onBeginSendFileByVersionDelegate, New Object() {request}, Me.onEndSendFileByVersionDelegate, Me.onSendFileByVersionCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that forwards the DownloadFileRequest over the channel and returns the
        ''' DownLoadFileInfo reply. Failures surface as exceptions on the calling thread.
        ''' </summary>
        Public Function SendFile(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownLoadFileInfo Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.SendFile
            Return MyBase.Channel.SendFile(request)
        End Function
        
        ''' <summary>
        ''' Begins SendFile on the channel and returns immediately. The returned IAsyncResult must
        ''' be passed to EndSendFile on this same client.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSendFile(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginSendFile
            Return MyBase.Channel.BeginSendFile(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends a SendFile call. It blocks until completion if needed, then returns the
        ''' DownLoadFileInfo or rethrows the call's failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSendFile(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownLoadFileInfo Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndSendFile
            Return MyBase.Channel.EndSendFile(result)
        End Function
        
        ''' <summary>
        ''' Entry point for InvokeAsync. It recovers the DownloadFileRequest that SendFileAsync
        ''' placed at index 0 and starts the call.
        ''' </summary>
        Private Function OnBeginSendFile(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileRequest)
            Return Me.BeginSendFile(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Exit point for InvokeAsync. It ends the call and wraps the DownLoadFileInfo so that it
        ''' becomes Results(0) of the completion args.
        ''' </summary>
        Private Function OnEndSendFile(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownLoadFileInfo = Me.EndSendFile(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises SendFileCompleted if anyone listens; it runs on the context captured by
        ''' InvokeAsync when SendFileAsync began.
        ''' </summary>
        Private Sub OnSendFileCompleted(ByVal state As Object)
            If (Not (Me.SendFileCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent SendFileCompleted(Me, New SendFileCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Convenience overload that supplies Nothing as userState.
        ''' </summary>
        Public Sub SendFileAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileRequest)
            Me.SendFileAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Fills any delegate field that is still Nothing, then hands the boxed request to
        ''' InvokeAsync. It does not wait for the service.
        ''' </summary>
        Public Sub SendFileAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileRequest, ByVal userState As Object)
            If (Me.onBeginSendFileDelegate Is Nothing) Then
                Me.onBeginSendFileDelegate = AddressOf Me.OnBeginSendFile
            End If
            If (Me.onEndSendFileDelegate Is Nothing) Then
                Me.onEndSendFileDelegate = AddressOf Me.OnEndSendFile
            End If
            If (Me.onSendFileCompletedDelegate Is Nothing) Then
                Me.onSendFileCompletedDelegate = AddressOf Me.OnSendFileCompleted
            End If
            ' The single-element array must stay in step with the inValues(0) read in
            ' OnBeginSendFile.
            MyBase.InvokeAsync(Me.onBeginSendFileDelegate, New Object() {request}, Me.onEndSendFileDelegate, Me.onSendFileCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends the DownloadFileDateRequest and returns the
        ''' DownLoadFileByDateInfo. Exceptions propagate to the caller.
        ''' </summary>
        Public Function SendFileByDate(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileDateRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownLoadFileByDateInfo Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.SendFileByDate
            Return MyBase.Channel.SendFileByDate(request)
        End Function
        
        ''' <summary>
        ''' Starts SendFileByDate asynchronously; the result must later be passed to
        ''' EndSendFileByDate.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSendFileByDate(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileDateRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginSendFileByDate
            Return MyBase.Channel.BeginSendFileByDate(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the DownLoadFileByDateInfo from a call begun with BeginSendFileByDate, blocking
        ''' if it has not finished.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSendFileByDate(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownLoadFileByDateInfo Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndSendFileByDate
            Return MyBase.Channel.EndSendFileByDate(result)
        End Function
        
        ''' <summary>
        ''' BeginOperationDelegate adapter. inValues comes from SendFileByDateAsync and holds one
        ''' DownloadFileDateRequest.
        ''' </summary>
        Private Function OnBeginSendFileByDate(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileDateRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileDateRequest)
            Return Me.BeginSendFileByDate(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' EndOperationDelegate adapter. Its one-element array becomes Results in the completion
        ''' args, and an exception from the End call becomes Error.
        ''' </summary>
        Private Function OnEndSendFileByDate(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownLoadFileByDateInfo = Me.EndSendFileByDate(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Posted by InvokeAsync when SendFileByDate finishes. It is a no-op when no handler is
        ''' attached to SendFileByDateCompleted.
        ''' </summary>
        Private Sub OnSendFileByDateCompleted(ByVal state As Object)
            If (Not (Me.SendFileByDateCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent SendFileByDateCompleted(Me, New SendFileByDateCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts SendFileByDate through the event path without user state.
        ''' </summary>
        Public Sub SendFileByDateAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileDateRequest)
            Me.SendFileByDateAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the three cached delegates on first use, then starts the call through InvokeAsync
        ''' with userState attached.
        ''' </summary>
        Public Sub SendFileByDateAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownloadFileDateRequest, ByVal userState As Object)
            If (Me.onBeginSendFileByDateDelegate Is Nothing) Then
                Me.onBeginSendFileByDateDelegate = AddressOf Me.OnBeginSendFileByDate
            End If
            If (Me.onEndSendFileByDateDelegate Is Nothing) Then
                Me.onEndSendFileByDateDelegate = AddressOf Me.OnEndSendFileByDate
            End If
            If (Me.onSendFileByDateCompletedDelegate Is Nothing) Then
                Me.onSendFileByDateCompletedDelegate = AddressOf Me.OnSendFileByDateCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginSendFileByDateDelegate, New Object() {request}, Me.onEndSendFileByDateDelegate, Me.onSendFileByDateCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends the UpLoadFileInfo and waits for the SaveFileResponse. The
        ''' whole call happens on the calling thread.
        ''' </summary>
        Public Function SaveFile(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.UpLoadFileInfo) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveFileResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.SaveFile
            Return MyBase.Channel.SaveFile(request)
        End Function
        
        ''' <summary>
        ''' Starts SaveFile without waiting. Pair it with EndSaveFile, passing the returned
        ''' IAsyncResult.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSaveFile(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.UpLoadFileInfo, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginSaveFile
            Return MyBase.Channel.BeginSaveFile(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Finishes SaveFile. It returns the SaveFileResponse or rethrows the call's failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSaveFile(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveFileResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndSaveFile
            Return MyBase.Channel.EndSaveFile(result)
        End Function
        
        ''' <summary>
        ''' Unpacks the UpLoadFileInfo that SaveFileAsync boxed at index 0 and begins the call.
        ''' </summary>
        Private Function OnBeginSaveFile(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.UpLoadFileInfo = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.UpLoadFileInfo)
            Return Me.BeginSaveFile(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends SaveFile and boxes its SaveFileResponse as the only element of the array that
        ''' InvokeAsync keeps.
        ''' </summary>
        Private Function OnEndSaveFile(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveFileResponse = Me.EndSaveFile(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Converts InvokeAsync's generic completion args into SaveFileCompletedEventArgs and
        ''' raises SaveFileCompleted, but only when it has subscribers.
        ''' </summary>
        Private Sub OnSaveFileCompleted(ByVal state As Object)
            If (Not (Me.SaveFileCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent SaveFileCompleted(Me, New SaveFileCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts SaveFile through the event path with Nothing as userState.
        ''' </summary>
        Public Sub SaveFileAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.UpLoadFileInfo)
            Me.SaveFileAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily binds the adapters, then queues the call on InvokeAsync. Results come back only
        ''' through SaveFileCompleted.
        ''' </summary>
        Public Sub SaveFileAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.UpLoadFileInfo, ByVal userState As Object)
            If (Me.onBeginSaveFileDelegate Is Nothing) Then
                Me.onBeginSaveFileDelegate = AddressOf Me.OnBeginSaveFile
            End If
            If (Me.onEndSaveFileDelegate Is Nothing) Then
                Me.onEndSaveFileDelegate = AddressOf Me.OnEndSaveFile
            End If
            If (Me.onSaveFileCompletedDelegate Is Nothing) Then
                Me.onSaveFileCompletedDelegate = AddressOf Me.OnSaveFileCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginSaveFileDelegate, New Object() {request}, Me.onEndSaveFileDelegate, Me.onSaveFileCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a GetFileListingRequest and returns the GetFileListingResponse
        ''' from the service.
        ''' </summary>
        Public Function GetFileListing(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileListingRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileListingResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.GetFileListing
            Return MyBase.Channel.GetFileListing(request)
        End Function
        
        ''' <summary>
        ''' Starts GetFileListing on the channel. callback fires when the reply is ready, and
        ''' EndGetFileListing retrieves it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetFileListing(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileListingRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginGetFileListing
            Return MyBase.Channel.BeginGetFileListing(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes GetFileListing for the given IAsyncResult. It returns the response or rethrows
        ''' the failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetFileListing(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileListingResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndGetFileListing
            Return MyBase.Channel.EndGetFileListing(result)
        End Function
        
        ''' <summary>
        ''' Recovers the GetFileListingRequest from the single-element array built in
        ''' GetFileListingAsync and starts the call.
        ''' </summary>
        Private Function OnBeginGetFileListing(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileListingRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileListingRequest)
            Return Me.BeginGetFileListing(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetFileListing and returns the response inside a one-element array for InvokeAsync.
        ''' </summary>
        Private Function OnEndGetFileListing(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileListingResponse = Me.EndGetFileListing(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Runs on the captured context after GetFileListing ends. It raises
        ''' GetFileListingCompleted only when handlers are attached.
        ''' </summary>
        Private Sub OnGetFileListingCompleted(ByVal state As Object)
            If (Not (Me.GetFileListingCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetFileListingCompleted(Me, New GetFileListingCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts GetFileListing through the event path; UserState will be Nothing.
        ''' </summary>
        Public Sub GetFileListingAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileListingRequest)
            Me.GetFileListingAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Ensures the three adapters exist, then starts the call through InvokeAsync and returns
        ''' without waiting.
        ''' </summary>
        Public Sub GetFileListingAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileListingRequest, ByVal userState As Object)
            If (Me.onBeginGetFileListingDelegate Is Nothing) Then
                Me.onBeginGetFileListingDelegate = AddressOf Me.OnBeginGetFileListing
            End If
            If (Me.onEndGetFileListingDelegate Is Nothing) Then
                Me.onEndGetFileListingDelegate = AddressOf Me.OnEndGetFileListing
            End If
            If (Me.onGetFileListingCompletedDelegate Is Nothing) Then
                Me.onGetFileListingCompletedDelegate = AddressOf Me.OnGetFileListingCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginGetFileListingDelegate, New Object() {request}, Me.onEndGetFileListingDelegate, Me.onGetFileListingCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a GetFileInfoRequest and returns the GetFileInfoResponse.
        ''' </summary>
        Public Function GetFileInfo(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileInfoRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileInfoResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.GetFileInfo
            Return MyBase.Channel.GetFileInfo(request)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of GetFileInfo. The IAsyncResult it returns must go to
        ''' EndGetFileInfo.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetFileInfo(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileInfoRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginGetFileInfo
            Return MyBase.Channel.BeginGetFileInfo(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Asynchronous end of GetFileInfo. It waits if needed, then returns the response or
        ''' throws.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetFileInfo(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileInfoResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndGetFileInfo
            Return MyBase.Channel.EndGetFileInfo(result)
        End Function
        
        ''' <summary>
        ''' Adapter through which InvokeAsync begins GetFileInfo; index 0 of inValues is the
        ''' GetFileInfoRequest.
        ''' </summary>
        Private Function OnBeginGetFileInfo(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileInfoRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileInfoRequest)
            Return Me.BeginGetFileInfo(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Adapter through which InvokeAsync ends GetFileInfo; the response is wrapped as the only
        ''' Results entry.
        ''' </summary>
        Private Function OnEndGetFileInfo(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileInfoResponse = Me.EndGetFileInfo(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Delivers the GetFileInfo outcome to GetFileInfoCompleted handlers. When none are
        ''' attached, nothing happens.
        ''' </summary>
        Private Sub OnGetFileInfoCompleted(ByVal state As Object)
            If (Not (Me.GetFileInfoCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetFileInfoCompleted(Me, New GetFileInfoCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts GetFileInfo on the event path without a user state.
        ''' </summary>
        Public Sub GetFileInfoAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileInfoRequest)
            Me.GetFileInfoAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sets up the cached delegates on first use and passes the boxed request plus userState to
        ''' InvokeAsync.
        ''' </summary>
        Public Sub GetFileInfoAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetFileInfoRequest, ByVal userState As Object)
            If (Me.onBeginGetFileInfoDelegate Is Nothing) Then
                Me.onBeginGetFileInfoDelegate = AddressOf Me.OnBeginGetFileInfo
            End If
            If (Me.onEndGetFileInfoDelegate Is Nothing) Then
                Me.onEndGetFileInfoDelegate = AddressOf Me.OnEndGetFileInfo
            End If
            If (Me.onGetFileInfoCompletedDelegate Is Nothing) Then
                Me.onGetFileInfoCompletedDelegate = AddressOf Me.OnGetFileInfoCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginGetFileInfoDelegate, New Object() {request}, Me.onEndGetFileInfoDelegate, Me.onGetFileInfoCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a SendUpdatedFileRequest and returns the
        ''' DownLoadUpdatedFileInfo reply.
        ''' </summary>
        Public Function SendUpdatedFile(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SendUpdatedFileRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownLoadUpdatedFileInfo Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.SendUpdatedFile
            Return MyBase.Channel.SendUpdatedFile(request)
        End Function
        
        ''' <summary>
        ''' Begins SendUpdatedFile. Retrieve the reply with EndSendUpdatedFile, using the returned
        ''' IAsyncResult.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSendUpdatedFile(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SendUpdatedFileRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginSendUpdatedFile
            Return MyBase.Channel.BeginSendUpdatedFile(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends SendUpdatedFile, returning the DownLoadUpdatedFileInfo or rethrowing the failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSendUpdatedFile(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownLoadUpdatedFileInfo Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndSendUpdatedFile
            Return MyBase.Channel.EndSendUpdatedFile(result)
        End Function
        
        ''' <summary>
        ''' Casts inValues(0) back to the SendUpdatedFileRequest boxed by SendUpdatedFileAsync, then
        ''' begins the call.
        ''' </summary>
        Private Function OnBeginSendUpdatedFile(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SendUpdatedFileRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SendUpdatedFileRequest)
            Return Me.BeginSendUpdatedFile(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends SendUpdatedFile; the reply becomes Results(0) in the completion args.
        ''' </summary>
        Private Function OnEndSendUpdatedFile(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.DownLoadUpdatedFileInfo = Me.EndSendUpdatedFile(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises SendUpdatedFileCompleted on the captured context; it is skipped when there are no
        ''' subscribers.
        ''' </summary>
        Private Sub OnSendUpdatedFileCompleted(ByVal state As Object)
            If (Not (Me.SendUpdatedFileCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent SendUpdatedFileCompleted(Me, New SendUpdatedFileCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts SendUpdatedFile with Nothing as userState.
        ''' </summary>
        Public Sub SendUpdatedFileAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SendUpdatedFileRequest)
            Me.SendUpdatedFileAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates any missing adapter, then hands the work to InvokeAsync and returns at once.
        ''' </summary>
        Public Sub SendUpdatedFileAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SendUpdatedFileRequest, ByVal userState As Object)
            If (Me.onBeginSendUpdatedFileDelegate Is Nothing) Then
                Me.onBeginSendUpdatedFileDelegate = AddressOf Me.OnBeginSendUpdatedFile
            End If
            If (Me.onEndSendUpdatedFileDelegate Is Nothing) Then
                Me.onEndSendUpdatedFileDelegate = AddressOf Me.OnEndSendUpdatedFile
            End If
            If (Me.onSendUpdatedFileCompletedDelegate Is Nothing) Then
                Me.onSendUpdatedFileCompletedDelegate = AddressOf Me.OnSendUpdatedFileCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginSendUpdatedFileDelegate, New Object() {request}, Me.onEndSendUpdatedFileDelegate, Me.onSendUpdatedFileCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that forwards a GetJobRequest and returns the GetJobResponse.
        ''' </summary>
        Public Function GetJob(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.GetJob
            Return MyBase.Channel.GetJob(request)
        End Function
        
        ''' <summary>
        ''' Starts GetJob without blocking. EndGetJob must receive the IAsyncResult returned here.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetJob(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginGetJob
            Return MyBase.Channel.BeginGetJob(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Finishes GetJob, returning the GetJobResponse or the exception raised by the call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetJob(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndGetJob
            Return MyBase.Channel.EndGetJob(result)
        End Function
        
        ''' <summary>
        ''' Unboxes the GetJobRequest placed at index 0 by GetJobAsync and starts the call.
        ''' </summary>
        Private Function OnBeginGetJob(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobRequest)
            Return Me.BeginGetJob(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetJob and packs the GetJobResponse into the array that InvokeAsync stores as
        ''' Results.
        ''' </summary>
        Private Function OnEndGetJob(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobResponse = Me.EndGetJob(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Wraps the outcome in GetJobCompletedEventArgs and raises GetJobCompleted, if anyone is
        ''' listening.
        ''' </summary>
        Private Sub OnGetJobCompleted(ByVal state As Object)
            If (Not (Me.GetJobCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetJobCompleted(Me, New GetJobCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts GetJob through the event path with no user state.
        ''' </summary>
        Public Sub GetJobAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobRequest)
            Me.GetJobAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the adapters on first use and starts the call via InvokeAsync; userState flows to
        ''' GetJobCompleted.
        ''' </summary>
        Public Sub GetJobAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobRequest, ByVal userState As Object)
            If (Me.onBeginGetJobDelegate Is Nothing) Then
                Me.onBeginGetJobDelegate = AddressOf Me.OnBeginGetJob
            End If
            If (Me.onEndGetJobDelegate Is Nothing) Then
                Me.onEndGetJobDelegate = AddressOf Me.OnEndGetJob
            End If
            If (Me.onGetJobCompletedDelegate Is Nothing) Then
                Me.onGetJobCompletedDelegate = AddressOf Me.OnGetJobCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginGetJobDelegate, New Object() {request}, Me.onEndGetJobDelegate, Me.onGetJobCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a GetJobByWorkStationRequest and returns the
        ''' GetJobByWorkStationResponse.
        ''' </summary>
        Public Function GetJobByWorkStation(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobByWorkStationRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobByWorkStationResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.GetJobByWorkStation
            Return MyBase.Channel.GetJobByWorkStation(request)
        End Function
        
        ''' <summary>
        ''' Starts GetJobByWorkStation asynchronously; complete it with EndGetJobByWorkStation.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetJobByWorkStation(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobByWorkStationRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginGetJobByWorkStation
            Return MyBase.Channel.BeginGetJobByWorkStation(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the GetJobByWorkStationResponse of a finished call, or rethrows its failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetJobByWorkStation(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobByWorkStationResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndGetJobByWorkStation
            Return MyBase.Channel.EndGetJobByWorkStation(result)
        End Function
        
        ''' <summary>
        ''' InvokeAsync begin adapter; it expects exactly one GetJobByWorkStationRequest in
        ''' inValues.
        ''' </summary>
        Private Function OnBeginGetJobByWorkStation(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobByWorkStationRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobByWorkStationRequest)
            Return Me.BeginGetJobByWorkStation(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' InvokeAsync end adapter; it boxes the GetJobByWorkStationResponse as the single result.
        ''' </summary>
        Private Function OnEndGetJobByWorkStation(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobByWorkStationResponse = Me.EndGetJobByWorkStation(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Turns the generic completion args into GetJobByWorkStationCompletedEventArgs and raises
        ''' the event when handled.
        ''' </summary>
        Private Sub OnGetJobByWorkStationCompleted(ByVal state As Object)
            If (Not (Me.GetJobByWorkStationCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetJobByWorkStationCompleted(Me, New GetJobByWorkStationCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts GetJobByWorkStation on the event path; UserState is Nothing.
        ''' </summary>
        Public Sub GetJobByWorkStationAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobByWorkStationRequest)
            Me.GetJobByWorkStationAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Prepares the cached delegates and queues the call through InvokeAsync.
        ''' </summary>
        Public Sub GetJobByWorkStationAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobByWorkStationRequest, ByVal userState As Object)
            If (Me.onBeginGetJobByWorkStationDelegate Is Nothing) Then
                Me.onBeginGetJobByWorkStationDelegate = AddressOf Me.OnBeginGetJobByWorkStation
            End If
            If (Me.onEndGetJobByWorkStationDelegate Is Nothing) Then
                Me.onEndGetJobByWorkStationDelegate = AddressOf Me.OnEndGetJobByWorkStation
            End If
            If (Me.onGetJobByWorkStationCompletedDelegate Is Nothing) Then
                Me.onGetJobByWorkStationCompletedDelegate = AddressOf Me.OnGetJobByWorkStationCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginGetJobByWorkStationDelegate, New Object() {request}, Me.onEndGetJobByWorkStationDelegate, Me.onGetJobByWorkStationCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a GetJobsRequest and waits for the GetJobsResponse.
        ''' </summary>
        Public Function GetJobs(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.GetJobs
            Return MyBase.Channel.GetJobs(request)
        End Function
        
        ''' <summary>
        ''' Starts GetJobs; the callback and asyncState are passed straight through to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetJobs(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginGetJobs
            Return MyBase.Channel.BeginGetJobs(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetJobs for the given IAsyncResult and returns the GetJobsResponse or rethrows.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetJobs(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndGetJobs
            Return MyBase.Channel.EndGetJobs(result)
        End Function
        
        ''' <summary>
        ''' Pulls the GetJobsRequest out of inValues(0), as boxed by GetJobsAsync, and begins the
        ''' call.
        ''' </summary>
        Private Function OnBeginGetJobs(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsRequest)
            Return Me.BeginGetJobs(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetJobs and returns the response as a one-element Object array.
        ''' </summary>
        Private Function OnEndGetJobs(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsResponse = Me.EndGetJobs(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises GetJobsCompleted with the typed args, provided at least one handler is attached.
        ''' </summary>
        Private Sub OnGetJobsCompleted(ByVal state As Object)
            If (Not (Me.GetJobsCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetJobsCompleted(Me, New GetJobsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts GetJobs via the event path with no user state.
        ''' </summary>
        Public Sub GetJobsAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsRequest)
            Me.GetJobsAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the delegates once, then starts the call through InvokeAsync and returns
        ''' immediately.
        ''' </summary>
        Public Sub GetJobsAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsRequest, ByVal userState As Object)
            If (Me.onBeginGetJobsDelegate Is Nothing) Then
                Me.onBeginGetJobsDelegate = AddressOf Me.OnBeginGetJobs
            End If
            If (Me.onEndGetJobsDelegate Is Nothing) Then
                Me.onEndGetJobsDelegate = AddressOf Me.OnEndGetJobs
            End If
            If (Me.onGetJobsCompletedDelegate Is Nothing) Then
                Me.onGetJobsCompletedDelegate = AddressOf Me.OnGetJobsCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginGetJobsDelegate, New Object() {request}, Me.onEndGetJobsDelegate, Me.onGetJobsCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a GetJobsByWorkStationsRequest and returns the
        ''' GetJobsByWorkStationsResponse.
        ''' </summary>
        Public Function GetJobsByWorkStations(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsByWorkStationsRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsByWorkStationsResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.GetJobsByWorkStations
            Return MyBase.Channel.GetJobsByWorkStations(request)
        End Function
        
        ''' <summary>
        ''' Starts GetJobsByWorkStations without blocking the caller.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetJobsByWorkStations(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsByWorkStationsRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginGetJobsByWorkStations
            Return MyBase.Channel.BeginGetJobsByWorkStations(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes GetJobsByWorkStations, yielding the response or the call's exception.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetJobsByWorkStations(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsByWorkStationsResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndGetJobsByWorkStations
            Return MyBase.Channel.EndGetJobsByWorkStations(result)
        End Function
        
        ''' <summary>
        ''' Begin adapter for InvokeAsync; the cast matches the single-element array built in
        ''' GetJobsByWorkStationsAsync.
        ''' </summary>
        Private Function OnBeginGetJobsByWorkStations(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsByWorkStationsRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsByWorkStationsRequest)
            Return Me.BeginGetJobsByWorkStations(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' End adapter for InvokeAsync; the response becomes Results(0).
        ''' </summary>
        Private Function OnEndGetJobsByWorkStations(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsByWorkStationsResponse = Me.EndGetJobsByWorkStations(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises GetJobsByWorkStationsCompleted from the posted completion args when handlers
        ''' exist.
        ''' </summary>
        Private Sub OnGetJobsByWorkStationsCompleted(ByVal state As Object)
            If (Not (Me.GetJobsByWorkStationsCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetJobsByWorkStationsCompleted(Me, New GetJobsByWorkStationsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts GetJobsByWorkStations on the event path with Nothing as userState.
        ''' </summary>
        Public Sub GetJobsByWorkStationsAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsByWorkStationsRequest)
            Me.GetJobsByWorkStationsAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily creates the adapters and passes the boxed request to InvokeAsync.
        ''' </summary>
        Public Sub GetJobsByWorkStationsAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobsByWorkStationsRequest, ByVal userState As Object)
            If (Me.onBeginGetJobsByWorkStationsDelegate Is Nothing) Then
                Me.onBeginGetJobsByWorkStationsDelegate = AddressOf Me.OnBeginGetJobsByWorkStations
            End If
            If (Me.onEndGetJobsByWorkStationsDelegate Is Nothing) Then
                Me.onEndGetJobsByWorkStationsDelegate = AddressOf Me.OnEndGetJobsByWorkStations
            End If
            If (Me.onGetJobsByWorkStationsCompletedDelegate Is Nothing) Then
                Me.onGetJobsByWorkStationsCompletedDelegate = AddressOf Me.OnGetJobsByWorkStationsCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginGetJobsByWorkStationsDelegate, New Object() {request}, Me.onEndGetJobsByWorkStationsDelegate, Me.onGetJobsByWorkStationsCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a GetJobScheduleRequest and returns the GetJobScheduleResponse.
        ''' </summary>
        Public Function GetJobSchedule(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobScheduleRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobScheduleResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.GetJobSchedule
            Return MyBase.Channel.GetJobSchedule(request)
        End Function
        
        ''' <summary>
        ''' Starts GetJobSchedule asynchronously; the reply is retrieved with EndGetJobSchedule.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetJobSchedule(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobScheduleRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginGetJobSchedule
            Return MyBase.Channel.BeginGetJobSchedule(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetJobSchedule, returning the response or rethrowing the failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetJobSchedule(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobScheduleResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndGetJobSchedule
            Return MyBase.Channel.EndGetJobSchedule(result)
        End Function
        
        ''' <summary>
        ''' Recovers the GetJobScheduleRequest from inValues(0) and begins the call for InvokeAsync.
        ''' </summary>
        Private Function OnBeginGetJobSchedule(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobScheduleRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobScheduleRequest)
            Return Me.BeginGetJobSchedule(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetJobSchedule and wraps the response for InvokeAsync's Results.
        ''' </summary>
        Private Function OnEndGetJobSchedule(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobScheduleResponse = Me.EndGetJobSchedule(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises GetJobScheduleCompleted on the captured context when it has subscribers.
        ''' </summary>
        Private Sub OnGetJobScheduleCompleted(ByVal state As Object)
            If (Not (Me.GetJobScheduleCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetJobScheduleCompleted(Me, New GetJobScheduleCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts GetJobSchedule through the event path with no user state.
        ''' </summary>
        Public Sub GetJobScheduleAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobScheduleRequest)
            Me.GetJobScheduleAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sets up the cached delegates if needed, then starts the call through InvokeAsync.
        ''' </summary>
        Public Sub GetJobScheduleAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetJobScheduleRequest, ByVal userState As Object)
            If (Me.onBeginGetJobScheduleDelegate Is Nothing) Then
                Me.onBeginGetJobScheduleDelegate = AddressOf Me.OnBeginGetJobSchedule
            End If
            If (Me.onEndGetJobScheduleDelegate Is Nothing) Then
                Me.onEndGetJobScheduleDelegate = AddressOf Me.OnEndGetJobSchedule
            End If
            If (Me.onGetJobScheduleCompletedDelegate Is Nothing) Then
                Me.onGetJobScheduleCompletedDelegate = AddressOf Me.OnGetJobScheduleCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginGetJobScheduleDelegate, New Object() {request}, Me.onEndGetJobScheduleDelegate, Me.onGetJobScheduleCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a SaveJobScheduleRequest and returns the
        ''' SaveJobScheduleResponse.
        ''' </summary>
        Public Function SaveJobSchedule(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobScheduleRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobScheduleResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.SaveJobSchedule
            Return MyBase.Channel.SaveJobSchedule(request)
        End Function
        
        ''' <summary>
        ''' Starts SaveJobSchedule; EndSaveJobSchedule must be called with the returned
        ''' IAsyncResult.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSaveJobSchedule(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobScheduleRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginSaveJobSchedule
            Return MyBase.Channel.BeginSaveJobSchedule(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends SaveJobSchedule, returning the response or the exception from the call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSaveJobSchedule(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobScheduleResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndSaveJobSchedule
            Return MyBase.Channel.EndSaveJobSchedule(result)
        End Function
        
        ''' <summary>
        ''' Unboxes the SaveJobScheduleRequest at index 0 and starts the call for InvokeAsync.
        ''' </summary>
        Private Function OnBeginSaveJobSchedule(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobScheduleRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobScheduleRequest)
            Return Me.BeginSaveJobSchedule(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends SaveJobSchedule and returns its response as the single Results entry.
        ''' </summary>
        Private Function OnEndSaveJobSchedule(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobScheduleResponse = Me.EndSaveJobSchedule(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Fires SaveJobScheduleCompleted with typed args; skipped when no handler is attached.
        ''' </summary>
        Private Sub OnSaveJobScheduleCompleted(ByVal state As Object)
            If (Not (Me.SaveJobScheduleCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent SaveJobScheduleCompleted(Me, New SaveJobScheduleCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts SaveJobSchedule via the event path with Nothing as userState.
        ''' </summary>
        Public Sub SaveJobScheduleAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobScheduleRequest)
            Me.SaveJobScheduleAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the adapters on first use and hands the boxed request to InvokeAsync.
        ''' </summary>
        Public Sub SaveJobScheduleAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobScheduleRequest, ByVal userState As Object)
            If (Me.onBeginSaveJobScheduleDelegate Is Nothing) Then
                Me.onBeginSaveJobScheduleDelegate = AddressOf Me.OnBeginSaveJobSchedule
            End If
            If (Me.onEndSaveJobScheduleDelegate Is Nothing) Then
                Me.onEndSaveJobScheduleDelegate = AddressOf Me.OnEndSaveJobSchedule
            End If
            If (Me.onSaveJobScheduleCompletedDelegate Is Nothing) Then
                Me.onSaveJobScheduleCompletedDelegate = AddressOf Me.OnSaveJobScheduleCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginSaveJobScheduleDelegate, New Object() {request}, Me.onEndSaveJobScheduleDelegate, Me.onSaveJobScheduleCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a SaveJobRequest and waits for the SaveJobResponse.
        ''' </summary>
        Public Function SaveJob(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.SaveJob
            Return MyBase.Channel.SaveJob(request)
        End Function
        
        ''' <summary>
        ''' Starts SaveJob asynchronously; complete it with EndSaveJob on this client.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSaveJob(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginSaveJob
            Return MyBase.Channel.BeginSaveJob(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the SaveJobResponse of a call begun by BeginSaveJob, or rethrows its failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSaveJob(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndSaveJob
            Return MyBase.Channel.EndSaveJob(result)
        End Function
        
        ''' <summary>
        ''' Casts inValues(0) to SaveJobRequest, matching the packing in SaveJobAsync, and begins
        ''' the call.
        ''' </summary>
        Private Function OnBeginSaveJob(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobRequest)
            Return Me.BeginSaveJob(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends SaveJob and boxes the SaveJobResponse as Results(0).
        ''' </summary>
        Private Function OnEndSaveJob(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobResponse = Me.EndSaveJob(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises SaveJobCompleted from the posted args when at least one handler exists.
        ''' </summary>
        Private Sub OnSaveJobCompleted(ByVal state As Object)
            If (Not (Me.SaveJobCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent SaveJobCompleted(Me, New SaveJobCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts SaveJob through the event path without user state.
        ''' </summary>
        Public Sub SaveJobAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobRequest)
            Me.SaveJobAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates the missing delegates and starts the call through InvokeAsync; the outcome comes
        ''' back via SaveJobCompleted.
        ''' </summary>
        Public Sub SaveJobAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SaveJobRequest, ByVal userState As Object)
            If (Me.onBeginSaveJobDelegate Is Nothing) Then
                Me.onBeginSaveJobDelegate = AddressOf Me.OnBeginSaveJob
            End If
            If (Me.onEndSaveJobDelegate Is Nothing) Then
                Me.onEndSaveJobDelegate = AddressOf Me.OnEndSaveJob
            End If
            If (Me.onSaveJobCompletedDelegate Is Nothing) Then
                Me.onSaveJobCompletedDelegate = AddressOf Me.OnSaveJobCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginSaveJobDelegate, New Object() {request}, Me.onEndSaveJobDelegate, Me.onSaveJobCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a CreatePackagesWithScheduleRequest and returns the
        ''' CreatePackagesWithScheduleResponse.
        ''' </summary>
        Public Function CreatePackagesWithSchedule(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.CreatePackagesWithScheduleRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.CreatePackagesWithScheduleResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.CreatePackagesWithSchedule
            Return MyBase.Channel.CreatePackagesWithSchedule(request)
        End Function
        
        ''' <summary>
        ''' Begins CreatePackagesWithSchedule and returns the IAsyncResult for
        ''' EndCreatePackagesWithSchedule.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginCreatePackagesWithSchedule(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.CreatePackagesWithScheduleRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginCreatePackagesWithSchedule
            Return MyBase.Channel.BeginCreatePackagesWithSchedule(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends CreatePackagesWithSchedule, returning the response or rethrowing the failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndCreatePackagesWithSchedule(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.CreatePackagesWithScheduleResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndCreatePackagesWithSchedule
            Return MyBase.Channel.EndCreatePackagesWithSchedule(result)
        End Function
        
        ''' <summary>
        ''' Begin adapter; it reads the CreatePackagesWithScheduleRequest boxed at index 0 by the
        ''' Async method.
        ''' </summary>
        Private Function OnBeginCreatePackagesWithSchedule(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.CreatePackagesWithScheduleRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.CreatePackagesWithScheduleRequest)
            Return Me.BeginCreatePackagesWithSchedule(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' End adapter; it wraps the CreatePackagesWithScheduleResponse as the only element of
        ''' Results.
        ''' </summary>
        Private Function OnEndCreatePackagesWithSchedule(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.CreatePackagesWithScheduleResponse = Me.EndCreatePackagesWithSchedule(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises CreatePackagesWithScheduleCompleted with typed args if anyone has subscribed.
        ''' </summary>
        Private Sub OnCreatePackagesWithScheduleCompleted(ByVal state As Object)
            If (Not (Me.CreatePackagesWithScheduleCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent CreatePackagesWithScheduleCompleted(Me, New CreatePackagesWithScheduleCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts CreatePackagesWithSchedule on the event path with Nothing as userState.
        ''' </summary>
        Public Sub CreatePackagesWithScheduleAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.CreatePackagesWithScheduleRequest)
            Me.CreatePackagesWithScheduleAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Ensures the cached delegates exist and starts the call via InvokeAsync without waiting.
        ''' </summary>
        Public Sub CreatePackagesWithScheduleAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.CreatePackagesWithScheduleRequest, ByVal userState As Object)
            If (Me.onBeginCreatePackagesWithScheduleDelegate Is Nothing) Then
                Me.onBeginCreatePackagesWithScheduleDelegate = AddressOf Me.OnBeginCreatePackagesWithSchedule
            End If
            If (Me.onEndCreatePackagesWithScheduleDelegate Is Nothing) Then
                Me.onEndCreatePackagesWithScheduleDelegate = AddressOf Me.OnEndCreatePackagesWithSchedule
            End If
            If (Me.onCreatePackagesWithScheduleCompletedDelegate Is Nothing) Then
                Me.onCreatePackagesWithScheduleCompletedDelegate = AddressOf Me.OnCreatePackagesWithScheduleCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginCreatePackagesWithScheduleDelegate, New Object() {request}, Me.onEndCreatePackagesWithScheduleDelegate, Me.onCreatePackagesWithScheduleCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends an ExecuteJobRequest and returns the ExecuteJobResponse.
        ''' </summary>
        Public Function ExecuteJob(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.ExecuteJobRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.ExecuteJobResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.ExecuteJob
            Return MyBase.Channel.ExecuteJob(request)
        End Function
        
        ''' <summary>
        ''' Starts ExecuteJob asynchronously; retrieve the result with EndExecuteJob.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginExecuteJob(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.ExecuteJobRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginExecuteJob
            Return MyBase.Channel.BeginExecuteJob(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends ExecuteJob, returning the ExecuteJobResponse or the call's exception.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndExecuteJob(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.ExecuteJobResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndExecuteJob
            Return MyBase.Channel.EndExecuteJob(result)
        End Function
        
        ''' <summary>
        ''' Recovers the ExecuteJobRequest from inValues(0) and begins the call.
        ''' </summary>
        Private Function OnBeginExecuteJob(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.ExecuteJobRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.ExecuteJobRequest)
            Return Me.BeginExecuteJob(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends ExecuteJob and packs the response as Results(0) for InvokeAsync.
        ''' </summary>
        Private Function OnEndExecuteJob(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.ExecuteJobResponse = Me.EndExecuteJob(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises ExecuteJobCompleted on the captured context when handlers are attached.
        ''' </summary>
        Private Sub OnExecuteJobCompleted(ByVal state As Object)
            If (Not (Me.ExecuteJobCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent ExecuteJobCompleted(Me, New ExecuteJobCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts ExecuteJob through the event path with no user state.
        ''' </summary>
        Public Sub ExecuteJobAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.ExecuteJobRequest)
            Me.ExecuteJobAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the adapters lazily, then queues the call on InvokeAsync with the given userState.
        ''' </summary>
        Public Sub ExecuteJobAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.ExecuteJobRequest, ByVal userState As Object)
            If (Me.onBeginExecuteJobDelegate Is Nothing) Then
                Me.onBeginExecuteJobDelegate = AddressOf Me.OnBeginExecuteJob
            End If
            If (Me.onEndExecuteJobDelegate Is Nothing) Then
                Me.onEndExecuteJobDelegate = AddressOf Me.OnEndExecuteJob
            End If
            If (Me.onExecuteJobCompletedDelegate Is Nothing) Then
                Me.onExecuteJobCompletedDelegate = AddressOf Me.OnExecuteJobCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginExecuteJobDelegate, New Object() {request}, Me.onEndExecuteJobDelegate, Me.onExecuteJobCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a GetPackageStatusRequest and returns the
        ''' GetPackageStatusResponse.
        ''' </summary>
        Public Function GetPackageStatus(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetPackageStatusRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetPackageStatusResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.GetPackageStatus
            Return MyBase.Channel.GetPackageStatus(request)
        End Function
        
        ''' <summary>
        ''' Starts GetPackageStatus; pass the returned IAsyncResult to EndGetPackageStatus.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetPackageStatus(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetPackageStatusRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginGetPackageStatus
            Return MyBase.Channel.BeginGetPackageStatus(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetPackageStatus, yielding the response or rethrowing the failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetPackageStatus(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetPackageStatusResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndGetPackageStatus
            Return MyBase.Channel.EndGetPackageStatus(result)
        End Function
        
        ''' <summary>
        ''' Unboxes the GetPackageStatusRequest from the single-element inValues and begins the
        ''' call.
        ''' </summary>
        Private Function OnBeginGetPackageStatus(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetPackageStatusRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetPackageStatusRequest)
            Return Me.BeginGetPackageStatus(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetPackageStatus and returns the response inside a one-element array.
        ''' </summary>
        Private Function OnEndGetPackageStatus(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetPackageStatusResponse = Me.EndGetPackageStatus(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Fires GetPackageStatusCompleted with typed args; it does nothing when there are no
        ''' subscribers.
        ''' </summary>
        Private Sub OnGetPackageStatusCompleted(ByVal state As Object)
            If (Not (Me.GetPackageStatusCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetPackageStatusCompleted(Me, New GetPackageStatusCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts GetPackageStatus via the event path with Nothing as userState.
        ''' </summary>
        Public Sub GetPackageStatusAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetPackageStatusRequest)
            Me.GetPackageStatusAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates any missing adapter and starts the call through InvokeAsync.
        ''' </summary>
        Public Sub GetPackageStatusAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetPackageStatusRequest, ByVal userState As Object)
            If (Me.onBeginGetPackageStatusDelegate Is Nothing) Then
                Me.onBeginGetPackageStatusDelegate = AddressOf Me.OnBeginGetPackageStatus
            End If
            If (Me.onEndGetPackageStatusDelegate Is Nothing) Then
                Me.onEndGetPackageStatusDelegate = AddressOf Me.OnEndGetPackageStatus
            End If
            If (Me.onGetPackageStatusCompletedDelegate Is Nothing) Then
                Me.onGetPackageStatusCompletedDelegate = AddressOf Me.OnGetPackageStatusCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginGetPackageStatusDelegate, New Object() {request}, Me.onEndGetPackageStatusDelegate, Me.onGetPackageStatusCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a SavePackageStatusRequest and returns the
        ''' SavePackageStatusResponse.
        ''' </summary>
        Public Function SavePackageStatus(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SavePackageStatusRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SavePackageStatusResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.SavePackageStatus
            Return MyBase.Channel.SavePackageStatus(request)
        End Function
        
        ''' <summary>
        ''' Starts SavePackageStatus without blocking; complete it with EndSavePackageStatus.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSavePackageStatus(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SavePackageStatusRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginSavePackageStatus
            Return MyBase.Channel.BeginSavePackageStatus(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends SavePackageStatus, returning the response or the exception from the call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSavePackageStatus(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SavePackageStatusResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndSavePackageStatus
            Return MyBase.Channel.EndSavePackageStatus(result)
        End Function
        
        ''' <summary>
        ''' Casts inValues(0) to SavePackageStatusRequest, as packed by SavePackageStatusAsync, and
        ''' begins the call.
        ''' </summary>
        Private Function OnBeginSavePackageStatus(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SavePackageStatusRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SavePackageStatusRequest)
            Return Me.BeginSavePackageStatus(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends SavePackageStatus and wraps the response for Results.
        ''' </summary>
        Private Function OnEndSavePackageStatus(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SavePackageStatusResponse = Me.EndSavePackageStatus(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises SavePackageStatusCompleted when handlers exist, on the context captured at the
        ''' start of the call.
        ''' </summary>
        Private Sub OnSavePackageStatusCompleted(ByVal state As Object)
            If (Not (Me.SavePackageStatusCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent SavePackageStatusCompleted(Me, New SavePackageStatusCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts SavePackageStatus through the event path with no user state.
        ''' </summary>
        Public Sub SavePackageStatusAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SavePackageStatusRequest)
            Me.SavePackageStatusAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the cached delegates on first use and hands the call to InvokeAsync.
        ''' </summary>
        Public Sub SavePackageStatusAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SavePackageStatusRequest, ByVal userState As Object)
            If (Me.onBeginSavePackageStatusDelegate Is Nothing) Then
                Me.onBeginSavePackageStatusDelegate = AddressOf Me.OnBeginSavePackageStatus
            End If
            If (Me.onEndSavePackageStatusDelegate Is Nothing) Then
                Me.onEndSavePackageStatusDelegate = AddressOf Me.OnEndSavePackageStatus
            End If
            If (Me.onSavePackageStatusCompletedDelegate Is Nothing) Then
                Me.onSavePackageStatusCompletedDelegate = AddressOf Me.OnSavePackageStatusCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginSavePackageStatusDelegate, New Object() {request}, Me.onEndSavePackageStatusDelegate, Me.onSavePackageStatusCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a GetConceptsRequest and returns the GetConceptsResponse.
        ''' </summary>
        Public Function GetConcepts(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptsRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptsResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.GetConcepts
            Return MyBase.Channel.GetConcepts(request)
        End Function
        
        ''' <summary>
        ''' Starts GetConcepts asynchronously; EndGetConcepts retrieves the reply.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetConcepts(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptsRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginGetConcepts
            Return MyBase.Channel.BeginGetConcepts(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetConcepts, returning the response or rethrowing the failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetConcepts(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptsResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndGetConcepts
            Return MyBase.Channel.EndGetConcepts(result)
        End Function
        
        ''' <summary>
        ''' Reads the GetConceptsRequest from inValues(0) and begins the call for InvokeAsync.
        ''' </summary>
        Private Function OnBeginGetConcepts(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptsRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptsRequest)
            Return Me.BeginGetConcepts(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetConcepts and boxes the response as Results(0).
        ''' </summary>
        Private Function OnEndGetConcepts(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptsResponse = Me.EndGetConcepts(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises GetConceptsCompleted with typed args when at least one handler is attached.
        ''' </summary>
        Private Sub OnGetConceptsCompleted(ByVal state As Object)
            If (Not (Me.GetConceptsCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetConceptsCompleted(Me, New GetConceptsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts GetConcepts via the event path with Nothing as userState.
        ''' </summary>
        Public Sub GetConceptsAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptsRequest)
            Me.GetConceptsAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Prepares the adapters if needed and starts the call through InvokeAsync.
        ''' </summary>
        Public Sub GetConceptsAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptsRequest, ByVal userState As Object)
            If (Me.onBeginGetConceptsDelegate Is Nothing) Then
                Me.onBeginGetConceptsDelegate = AddressOf Me.OnBeginGetConcepts
            End If
            If (Me.onEndGetConceptsDelegate Is Nothing) Then
                Me.onEndGetConceptsDelegate = AddressOf Me.OnEndGetConcepts
            End If
            If (Me.onGetConceptsCompletedDelegate Is Nothing) Then
                Me.onGetConceptsCompletedDelegate = AddressOf Me.OnGetConceptsCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginGetConceptsDelegate, New Object() {request}, Me.onEndGetConceptsDelegate, Me.onGetConceptsCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a GetConceptByIdRequest and returns the GetConceptByIdResponse.
        ''' </summary>
        Public Function GetConceptById(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptByIdRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptByIdResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.GetConceptById
            Return MyBase.Channel.GetConceptById(request)
        End Function
        
        ''' <summary>
        ''' Starts GetConceptById; the returned IAsyncResult goes to EndGetConceptById.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetConceptById(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptByIdRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginGetConceptById
            Return MyBase.Channel.BeginGetConceptById(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetConceptById, returning the response or the call's exception.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetConceptById(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptByIdResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndGetConceptById
            Return MyBase.Channel.EndGetConceptById(result)
        End Function
        
        ''' <summary>
        ''' Unboxes the GetConceptByIdRequest placed at index 0 and begins the call.
        ''' </summary>
        Private Function OnBeginGetConceptById(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptByIdRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptByIdRequest)
            Return Me.BeginGetConceptById(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetConceptById and returns the response as a one-element array.
        ''' </summary>
        Private Function OnEndGetConceptById(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptByIdResponse = Me.EndGetConceptById(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises GetConceptByIdCompleted from the posted args, but only for attached handlers.
        ''' </summary>
        Private Sub OnGetConceptByIdCompleted(ByVal state As Object)
            If (Not (Me.GetConceptByIdCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetConceptByIdCompleted(Me, New GetConceptByIdCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts GetConceptById through the event path with no user state.
        ''' </summary>
        Public Sub GetConceptByIdAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptByIdRequest)
            Me.GetConceptByIdAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily binds the delegates and queues the call on InvokeAsync.
        ''' </summary>
        Public Sub GetConceptByIdAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptByIdRequest, ByVal userState As Object)
            If (Me.onBeginGetConceptByIdDelegate Is Nothing) Then
                Me.onBeginGetConceptByIdDelegate = AddressOf Me.OnBeginGetConceptById
            End If
            If (Me.onEndGetConceptByIdDelegate Is Nothing) Then
                Me.onEndGetConceptByIdDelegate = AddressOf Me.OnEndGetConceptById
            End If
            If (Me.onGetConceptByIdCompletedDelegate Is Nothing) Then
                Me.onGetConceptByIdCompletedDelegate = AddressOf Me.OnGetConceptByIdCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginGetConceptByIdDelegate, New Object() {request}, Me.onEndGetConceptByIdDelegate, Me.onGetConceptByIdCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a GetGroupsByConceptIdRequest and returns the
        ''' GetGroupsByConceptIdResponse.
        ''' </summary>
        Public Function GetGroupsByConceptId(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetGroupsByConceptIdRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetGroupsByConceptIdResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.GetGroupsByConceptId
            Return MyBase.Channel.GetGroupsByConceptId(request)
        End Function
        
        ''' <summary>
        ''' Starts GetGroupsByConceptId asynchronously; complete it with EndGetGroupsByConceptId.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetGroupsByConceptId(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetGroupsByConceptIdRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginGetGroupsByConceptId
            Return MyBase.Channel.BeginGetGroupsByConceptId(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetGroupsByConceptId, yielding the response or rethrowing the failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetGroupsByConceptId(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetGroupsByConceptIdResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndGetGroupsByConceptId
            Return MyBase.Channel.EndGetGroupsByConceptId(result)
        End Function
        
        ''' <summary>
        ''' Begin adapter; the cast matches the single GetGroupsByConceptIdRequest boxed by the
        ''' Async method.
        ''' </summary>
        Private Function OnBeginGetGroupsByConceptId(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetGroupsByConceptIdRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetGroupsByConceptIdRequest)
            Return Me.BeginGetGroupsByConceptId(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' End adapter; it boxes the response as the only Results entry.
        ''' </summary>
        Private Function OnEndGetGroupsByConceptId(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetGroupsByConceptIdResponse = Me.EndGetGroupsByConceptId(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Fires GetGroupsByConceptIdCompleted with typed args when subscribers exist.
        ''' </summary>
        Private Sub OnGetGroupsByConceptIdCompleted(ByVal state As Object)
            If (Not (Me.GetGroupsByConceptIdCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetGroupsByConceptIdCompleted(Me, New GetGroupsByConceptIdCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts GetGroupsByConceptId on the event path with Nothing as userState.
        ''' </summary>
        Public Sub GetGroupsByConceptIdAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetGroupsByConceptIdRequest)
            Me.GetGroupsByConceptIdAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates the cached delegates on first use and starts the call through InvokeAsync.
        ''' </summary>
        Public Sub GetGroupsByConceptIdAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetGroupsByConceptIdRequest, ByVal userState As Object)
            If (Me.onBeginGetGroupsByConceptIdDelegate Is Nothing) Then
                Me.onBeginGetGroupsByConceptIdDelegate = AddressOf Me.OnBeginGetGroupsByConceptId
            End If
            If (Me.onEndGetGroupsByConceptIdDelegate Is Nothing) Then
                Me.onEndGetGroupsByConceptIdDelegate = AddressOf Me.OnEndGetGroupsByConceptId
            End If
            If (Me.onGetGroupsByConceptIdCompletedDelegate Is Nothing) Then
                Me.onGetGroupsByConceptIdCompletedDelegate = AddressOf Me.OnGetGroupsByConceptIdCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginGetGroupsByConceptIdDelegate, New Object() {request}, Me.onEndGetGroupsByConceptIdDelegate, Me.onGetGroupsByConceptIdCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a GetSitesByGroupIdRequest and returns the
        ''' GetSitesByGroupIdResponse.
        ''' </summary>
        Public Function GetSitesByGroupId(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetSitesByGroupIdRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetSitesByGroupIdResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.GetSitesByGroupId
            Return MyBase.Channel.GetSitesByGroupId(request)
        End Function
        
        ''' <summary>
        ''' Starts GetSitesByGroupId; EndGetSitesByGroupId must receive the returned IAsyncResult.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetSitesByGroupId(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetSitesByGroupIdRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginGetSitesByGroupId
            Return MyBase.Channel.BeginGetSitesByGroupId(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetSitesByGroupId, returning the response or the exception from the call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetSitesByGroupId(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetSitesByGroupIdResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndGetSitesByGroupId
            Return MyBase.Channel.EndGetSitesByGroupId(result)
        End Function
        
        ''' <summary>
        ''' Recovers the GetSitesByGroupIdRequest from inValues(0) and begins the call.
        ''' </summary>
        Private Function OnBeginGetSitesByGroupId(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetSitesByGroupIdRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetSitesByGroupIdRequest)
            Return Me.BeginGetSitesByGroupId(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetSitesByGroupId and packs the response as Results(0).
        ''' </summary>
        Private Function OnEndGetSitesByGroupId(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetSitesByGroupIdResponse = Me.EndGetSitesByGroupId(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises GetSitesByGroupIdCompleted on the captured context when handlers are attached.
        ''' </summary>
        Private Sub OnGetSitesByGroupIdCompleted(ByVal state As Object)
            If (Not (Me.GetSitesByGroupIdCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetSitesByGroupIdCompleted(Me, New GetSitesByGroupIdCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts GetSitesByGroupId through the event path with no user state.
        ''' </summary>
        Public Sub GetSitesByGroupIdAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetSitesByGroupIdRequest)
            Me.GetSitesByGroupIdAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the adapters lazily and hands the boxed request to InvokeAsync.
        ''' </summary>
        Public Sub GetSitesByGroupIdAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetSitesByGroupIdRequest, ByVal userState As Object)
            If (Me.onBeginGetSitesByGroupIdDelegate Is Nothing) Then
                Me.onBeginGetSitesByGroupIdDelegate = AddressOf Me.OnBeginGetSitesByGroupId
            End If
            If (Me.onEndGetSitesByGroupIdDelegate Is Nothing) Then
                Me.onEndGetSitesByGroupIdDelegate = AddressOf Me.OnEndGetSitesByGroupId
            End If
            If (Me.onGetSitesByGroupIdCompletedDelegate Is Nothing) Then
                Me.onGetSitesByGroupIdCompletedDelegate = AddressOf Me.OnGetSitesByGroupIdCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginGetSitesByGroupIdDelegate, New Object() {request}, Me.onEndGetSitesByGroupIdDelegate, Me.onGetSitesByGroupIdCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a GetWorkstationsBySiteIdRequest and returns the
        ''' GetWorkstationsBySiteIdResponse.
        ''' </summary>
        Public Function GetWorkstationsBySiteId(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetWorkstationsBySiteIdRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetWorkstationsBySiteIdResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.GetWorkstationsBySiteId
            Return MyBase.Channel.GetWorkstationsBySiteId(request)
        End Function
        
        ''' <summary>
        ''' Starts GetWorkstationsBySiteId asynchronously; complete it with
        ''' EndGetWorkstationsBySiteId.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetWorkstationsBySiteId(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetWorkstationsBySiteIdRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginGetWorkstationsBySiteId
            Return MyBase.Channel.BeginGetWorkstationsBySiteId(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetWorkstationsBySiteId, returning the response or rethrowing the failure.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetWorkstationsBySiteId(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetWorkstationsBySiteIdResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndGetWorkstationsBySiteId
            Return MyBase.Channel.EndGetWorkstationsBySiteId(result)
        End Function
        
        ''' <summary>
        ''' Unboxes the GetWorkstationsBySiteIdRequest at index 0 and begins the call for
        ''' InvokeAsync.
        ''' </summary>
        Private Function OnBeginGetWorkstationsBySiteId(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetWorkstationsBySiteIdRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetWorkstationsBySiteIdRequest)
            Return Me.BeginGetWorkstationsBySiteId(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetWorkstationsBySiteId and wraps the response in a one-element array.
        ''' </summary>
        Private Function OnEndGetWorkstationsBySiteId(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetWorkstationsBySiteIdResponse = Me.EndGetWorkstationsBySiteId(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises GetWorkstationsBySiteIdCompleted with typed args when at least one handler
        ''' exists.
        ''' </summary>
        Private Sub OnGetWorkstationsBySiteIdCompleted(ByVal state As Object)
            If (Not (Me.GetWorkstationsBySiteIdCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetWorkstationsBySiteIdCompleted(Me, New GetWorkstationsBySiteIdCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts GetWorkstationsBySiteId via the event path with Nothing as userState.
        ''' </summary>
        Public Sub GetWorkstationsBySiteIdAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetWorkstationsBySiteIdRequest)
            Me.GetWorkstationsBySiteIdAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Ensures the cached delegates exist and starts the call through InvokeAsync.
        ''' </summary>
        Public Sub GetWorkstationsBySiteIdAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetWorkstationsBySiteIdRequest, ByVal userState As Object)
            If (Me.onBeginGetWorkstationsBySiteIdDelegate Is Nothing) Then
                Me.onBeginGetWorkstationsBySiteIdDelegate = AddressOf Me.OnBeginGetWorkstationsBySiteId
            End If
            If (Me.onEndGetWorkstationsBySiteIdDelegate Is Nothing) Then
                Me.onEndGetWorkstationsBySiteIdDelegate = AddressOf Me.OnEndGetWorkstationsBySiteId
            End If
            If (Me.onGetWorkstationsBySiteIdCompletedDelegate Is Nothing) Then
                Me.onGetWorkstationsBySiteIdCompletedDelegate = AddressOf Me.OnGetWorkstationsBySiteIdCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginGetWorkstationsBySiteIdDelegate, New Object() {request}, Me.onEndGetWorkstationsBySiteIdDelegate, Me.onGetWorkstationsBySiteIdCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends a GetUnRegisteredWorkstationsRequest and returns the
        ''' GetUnRegisteredWorkstationsResponse.
        ''' </summary>
        Public Function GetUnRegisteredWorkstations(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetUnRegisteredWorkstationsRequest) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetUnRegisteredWorkstationsResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.GetUnRegisteredWorkstations
            Return MyBase.Channel.GetUnRegisteredWorkstations(request)
        End Function
        
        ''' <summary>
        ''' Starts GetUnRegisteredWorkstations without blocking; pair it with
        ''' EndGetUnRegisteredWorkstations.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetUnRegisteredWorkstations(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetUnRegisteredWorkstationsRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.BeginGetUnRegisteredWorkstations
            Return MyBase.Channel.BeginGetUnRegisteredWorkstations(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetUnRegisteredWorkstations, returning the response or the call's exception.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetUnRegisteredWorkstations(ByVal result As System.IAsyncResult) As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetUnRegisteredWorkstationsResponse Implements CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService.EndGetUnRegisteredWorkstations
            Return MyBase.Channel.EndGetUnRegisteredWorkstations(result)
        End Function
        
        ''' <summary>
        ''' Reads the GetUnRegisteredWorkstationsRequest from inValues(0), as packed by the Async
        ''' method, and begins the call.
        ''' </summary>
        Private Function OnBeginGetUnRegisteredWorkstations(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetUnRegisteredWorkstationsRequest = CType(inValues(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetUnRegisteredWorkstationsRequest)
            Return Me.BeginGetUnRegisteredWorkstations(request, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends GetUnRegisteredWorkstations and boxes the response as the only Results element.
        ''' </summary>
        Private Function OnEndGetUnRegisteredWorkstations(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetUnRegisteredWorkstationsResponse = Me.EndGetUnRegisteredWorkstations(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises GetUnRegisteredWorkstationsCompleted from the posted args when handlers are
        ''' attached.
        ''' </summary>
        Private Sub OnGetUnRegisteredWorkstationsCompleted(ByVal state As Object)
            If (Not (Me.GetUnRegisteredWorkstationsCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.IFileServerService).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetUnRegisteredWorkstationsCompleted(Me, New GetUnRegisteredWorkstationsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts GetUnRegisteredWorkstations through the event path with no user state.
        ''' </summary>
        Public Sub GetUnRegisteredWorkstationsAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetUnRegisteredWorkstationsRequest)
            Me.GetUnRegisteredWorkstationsAsync(request, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the adapters on first use and queues the call on InvokeAsync; the outcome arrives
        ''' through GetUnRegisteredWorkstationsCompleted.
        ''' </summary>
        Public Sub GetUnRegisteredWorkstationsAsync(ByVal request As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetUnRegisteredWorkstationsRequest, ByVal userState As Object)
            If (Me.onBeginGetUnRegisteredWorkstationsDelegate Is Nothing) Then
                Me.onBeginGetUnRegisteredWorkstationsDelegate = AddressOf Me.OnBeginGetUnRegisteredWorkstations
            End If
            If (Me.onEndGetUnRegisteredWorkstationsDelegate Is Nothing) Then
                Me.onEndGetUnRegisteredWorkstationsDelegate = AddressOf Me.OnEndGetUnRegisteredWorkstations
            End If
            If (Me.onGetUnRegisteredWorkstationsCompletedDelegate Is Nothing) Then
                Me.onGetUnRegisteredWorkstationsCompletedDelegate = AddressOf Me.OnGetUnRegisteredWorkstationsCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginGetUnRegisteredWorkstationsDelegate, New Object() {request}, Me.onEndGetUnRegisteredWorkstationsDelegate, Me.onGetUnRegisteredWorkstationsCompletedDelegate, userState)
        End Sub
    End Class
End Namespace
