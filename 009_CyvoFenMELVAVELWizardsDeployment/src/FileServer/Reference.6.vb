Option Strict On
Option Explicit On


Namespace FileServer
    
    ''' <summary>
    ''' Enum members travel by name, not number. Renaming a member breaks the exchange with the
    ''' service, and Name and Namespace must match the service's contract.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="JobStatusEnum", [Namespace]:="http://schemas.datacontract.org/2004/07/Common"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Enum JobStatusEnum
        
        ''' <summary>
        ''' Pass is 0, so a status field that was never set reads as Pass, not Unknown.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Pass = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Fail = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Unknown = 2
    End Enum
    
    ''' <summary>
    ''' No member has the value 0, so a default ScheduleInterval has no EnumMember and cannot be
    ''' serialized.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ScheduleInterval", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFen.Scheduler")>  _
    Public Enum ScheduleInterval
        
        ''' <summary>
        ''' Numbering starts at 1. Values outside 1 to 4 fail to serialize.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Secondly = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Minutely = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Hourly = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Daily = 4
    End Enum
    
    ''' <summary>
    ''' The contract namespace matches JobStatusEnum's, so both must move together if the service
    ''' changes it.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="CommandTypesEnum", [Namespace]:="http://schemas.datacontract.org/2004/07/Common"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Enum CommandTypesEnum
        
        ''' <summary>
        ''' WS is 0, so a command type that was never set reads as WS.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        WS = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        VBSCRIPT = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        LAUNCHAPP = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        UPDATEDIFSCLIENT = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        CHECKCHANGEDFILES = 4
    End Enum
    
    ''' <summary>
    ''' Client contract for the file server. ConfigurationName must match the contract attribute of
    ''' an endpoint in the application configuration, or creating a client with no explicit binding
    ''' fails.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="FileServer.IFileServerService")>  _
    Public Interface IFileServerService
        
        ''' <summary>
        ''' Declared faults arrive as FaultException(Of DifsFileManagerException). Any other service
        ''' error arrives as a FaultException of some other kind. The namespace string is wrapped
        ''' across lines and joins to the same value used on the other file operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/SendFileByVersion", ReplyAction:="http://tempuri.org/IFileServerService/SendFileByVersionResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsFileManagerException), Action:="http://tempuri.org/IFileServerService/SendFileByVersionDifsFileManagerExceptionFault", Name:="DifsFileManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exce"& _ 
            "ptions")>  _
        Function SendFileByVersion(ByVal request As DownloadFileVersionRequest) As DownLoadFileByVersionInfo
        
        ''' <summary>
        ''' Action and ReplyAction must stay identical to the synchronous SendFileByVersion so that
        ''' WCF treats both as one operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/SendFileByVersion", ReplyAction:="http://tempuri.org/IFileServerService/SendFileByVersionResponse")>  _
        Function BeginSendFileByVersion(ByVal request As DownloadFileVersionRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' End methods carry no OperationContract attribute because WCF pairs them with their Begin
        ''' method by name. Faults raised by the service are thrown here, not from Begin.
        ''' </summary>
        Function EndSendFileByVersion(ByVal result As System.IAsyncResult) As DownLoadFileByVersionInfo
        
        ''' <summary>
        ''' Same fault type as SendFileByVersion. Here the namespace is on one line.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/SendFile", ReplyAction:="http://tempuri.org/IFileServerService/SendFileResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsFileManagerException), Action:="http://tempuri.org/IFileServerService/SendFileDifsFileManagerExceptionFault", Name:="DifsFileManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function SendFile(ByVal request As DownloadFileRequest) As DownLoadFileInfo
        
        ''' <summary>
        ''' Shares SendFile's Action and ReplyAction. Change them together or the pairing breaks.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/SendFile", ReplyAction:="http://tempuri.org/IFileServerService/SendFileResponse")>  _
        Function BeginSendFile(ByVal request As DownloadFileRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Blocks until the reply arrives if the call has not yet completed. Pass only the
        ''' IAsyncResult returned by BeginSendFile.
        ''' </summary>
        Function EndSendFile(ByVal result As System.IAsyncResult) As DownLoadFileInfo
        
        ''' <summary>
        ''' The wrapped namespace string joins to the same exceptions namespace as the other fault
        ''' declarations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/SendFileByDate", ReplyAction:="http://tempuri.org/IFileServerService/SendFileByDateResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsFileManagerException), Action:="http://tempuri.org/IFileServerService/SendFileByDateDifsFileManagerExceptionFault", Name:="DifsFileManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exce"& _ 
            "ptions")>  _
        Function SendFileByDate(ByVal request As DownloadFileDateRequest) As DownLoadFileByDateInfo
        
        ''' <summary>
        ''' Async form of SendFileByDate. It uses the same Action pair.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/SendFileByDate", ReplyAction:="http://tempuri.org/IFileServerService/SendFileByDateResponse")>  _
        Function BeginSendFileByDate(ByVal request As DownloadFileDateRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Faults from the date-based download surface here as FaultException(Of
        ''' DifsFileManagerException).
        ''' </summary>
        Function EndSendFileByDate(ByVal result As System.IAsyncResult) As DownLoadFileByDateInfo
        
        ''' <summary>
        ''' Upload path. It declares the same file-manager fault as the download operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/SaveFile", ReplyAction:="http://tempuri.org/IFileServerService/SaveFileResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsFileManagerException), Action:="http://tempuri.org/IFileServerService/SaveFileDifsFileManagerExceptionFault", Name:="DifsFileManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function SaveFile(ByVal request As UpLoadFileInfo) As SaveFileResponse
        
        ''' <summary>
        ''' Shares SaveFile's Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/SaveFile", ReplyAction:="http://tempuri.org/IFileServerService/SaveFileResponse")>  _
        Function BeginSaveFile(ByVal request As UpLoadFileInfo, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' A failed upload is only reported when this End call runs.
        ''' </summary>
        Function EndSaveFile(ByVal result As System.IAsyncResult) As SaveFileResponse
        
        ''' <summary>
        ''' The trailing empty-string concatenation leaves the fault Action unchanged.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetFileListing", ReplyAction:="http://tempuri.org/IFileServerService/GetFileListingResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsFileManagerException), Action:="http://tempuri.org/IFileServerService/GetFileListingDifsFileManagerExceptionFault"& _ 
            "", Name:="DifsFileManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetFileListing(ByVal request As GetFileListingRequest) As GetFileListingResponse
        
        ''' <summary>
        ''' Async form of GetFileListing, paired by the same Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetFileListing", ReplyAction:="http://tempuri.org/IFileServerService/GetFileListingResponse")>  _
        Function BeginGetFileListing(ByVal request As GetFileListingRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Listing faults are thrown here as FaultException(Of DifsFileManagerException).
        ''' </summary>
        Function EndGetFileListing(ByVal result As System.IAsyncResult) As GetFileListingResponse
        
        ''' <summary>
        ''' The named arguments are wrapped across lines, which does not change the attribute
        ''' values.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetFileInfo", ReplyAction:="http://tempuri.org/IFileServerService/GetFileInfoResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsFileManagerException), Action:="http://tempuri.org/IFileServerService/GetFileInfoDifsFileManagerExceptionFault",  _
            Name:="DifsFileManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetFileInfo(ByVal request As GetFileInfoRequest) As GetFileInfoResponse
        
        ''' <summary>
        ''' Shares GetFileInfo's Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetFileInfo", ReplyAction:="http://tempuri.org/IFileServerService/GetFileInfoResponse")>  _
        Function BeginGetFileInfo(ByVal request As GetFileInfoRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Call once per BeginGetFileInfo. File-manager faults surface here.
        ''' </summary>
        Function EndGetFileInfo(ByVal result As System.IAsyncResult) As GetFileInfoResponse
        
        ''' <summary>
        ''' The wrapped fault Action joins into operation name, fault type and "Fault", like the
        ''' others.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/SendUpdatedFile", ReplyAction:="http://tempuri.org/IFileServerService/SendUpdatedFileResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsFileManagerException), Action:="http://tempuri.org/IFileServerService/SendUpdatedFileDifsFileManagerExceptio"& _ 
            "nFault", Name:="DifsFileManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function SendUpdatedFile(ByVal request As SendUpdatedFileRequest) As DownLoadUpdatedFileInfo
        
        ''' <summary>
        ''' Async form of SendUpdatedFile, with the same Action pair.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/SendUpdatedFile", ReplyAction:="http://tempuri.org/IFileServerService/SendUpdatedFileResponse")>  _
        Function BeginSendUpdatedFile(ByVal request As SendUpdatedFileRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Faults from the updated-file download are thrown here.
        ''' </summary>
        Function EndSendUpdatedFile(ByVal result As System.IAsyncResult) As DownLoadUpdatedFileInfo
        
        ''' <summary>
        ''' From here on, the job operations declare DifsDataErrorException instead of the
        ''' file-manager fault. Catch FaultException(Of DifsDataErrorException) for them.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetJob", ReplyAction:="http://tempuri.org/IFileServerService/GetJobResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetJobDifsDataErrorExceptionFault",  _
            Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetJob(ByVal request As GetJobRequest) As GetJobResponse
        
        ''' <summary>
        ''' Shares GetJob's Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetJob", ReplyAction:="http://tempuri.org/IFileServerService/GetJobResponse")>  _
        Function BeginGetJob(ByVal request As GetJobRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Data-error faults for GetJob are thrown here, not from BeginGetJob.
        ''' </summary>
        Function EndGetJob(ByVal result As System.IAsyncResult) As GetJobResponse
        
        ''' <summary>
        ''' Declares the same data-error fault as GetJob.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetJobByWorkStation", ReplyAction:="http://tempuri.org/IFileServerService/GetJobByWorkStationResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetJobByWorkStationDifsDataErrorException"& _ 
            "Fault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetJobByWorkStation(ByVal request As GetJobByWorkStationRequest) As GetJobByWorkStationResponse
        
        ''' <summary>
        ''' Async form of GetJobByWorkStation, paired by the same Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetJobByWorkStation", ReplyAction:="http://tempuri.org/IFileServerService/GetJobByWorkStationResponse")>  _
        Function BeginGetJobByWorkStation(ByVal request As GetJobByWorkStationRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Pass the IAsyncResult from BeginGetJobByWorkStation.
        ''' </summary>
        Function EndGetJobByWorkStation(ByVal result As System.IAsyncResult) As GetJobByWorkStationResponse
        
        ''' <summary>
        ''' The list query declares the same data-error fault as the single-job lookups.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetJobs", ReplyAction:="http://tempuri.org/IFileServerService/GetJobsResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetJobsDifsDataErrorExceptionFault",  _
            Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetJobs(ByVal request As GetJobsRequest) As GetJobsResponse
        
        ''' <summary>
        ''' Shares GetJobs' Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetJobs", ReplyAction:="http://tempuri.org/IFileServerService/GetJobsResponse")>  _
        Function BeginGetJobs(ByVal request As GetJobsRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Faults from GetJobs surface here.
        ''' </summary>
        Function EndGetJobs(ByVal result As System.IAsyncResult) As GetJobsResponse
        
        ''' <summary>
        ''' The wrapped fault Action joins to the same pattern as the other data-error operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetJobsByWorkStations", ReplyAction:="http://tempuri.org/IFileServerService/GetJobsByWorkStationsResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetJobsByWorkStationsDifsDataErrorExcepti"& _ 
            "onFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetJobsByWorkStations(ByVal request As GetJobsByWorkStationsRequest) As GetJobsByWorkStationsResponse
        
        ''' <summary>
        ''' Async form of GetJobsByWorkStations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetJobsByWorkStations", ReplyAction:="http://tempuri.org/IFileServerService/GetJobsByWorkStationsResponse")>  _
        Function BeginGetJobsByWorkStations(ByVal request As GetJobsByWorkStationsRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Data-error faults for this query are thrown here.
        ''' </summary>
        Function EndGetJobsByWorkStations(ByVal result As System.IAsyncResult) As GetJobsByWorkStationsResponse
        
        ''' <summary>
        ''' The schedule read declares only the data-error fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetJobSchedule", ReplyAction:="http://tempuri.org/IFileServerService/GetJobScheduleResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetJobScheduleDifsDataErrorExceptionF"& _ 
            "ault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetJobSchedule(ByVal request As GetJobScheduleRequest) As GetJobScheduleResponse
        
        ''' <summary>
        ''' Shares GetJobSchedule's Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetJobSchedule", ReplyAction:="http://tempuri.org/IFileServerService/GetJobScheduleResponse")>  _
        Function BeginGetJobSchedule(ByVal request As GetJobScheduleRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Faults from the schedule read surface here.
        ''' </summary>
        Function EndGetJobSchedule(ByVal result As System.IAsyncResult) As GetJobScheduleResponse
        
        ''' <summary>
        ''' The schedule write also declares only the data-error fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/SaveJobSchedule", ReplyAction:="http://tempuri.org/IFileServerService/SaveJobScheduleResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/SaveJobScheduleDifsDataErrorExceptionFa"& _ 
            "ult", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function SaveJobSchedule(ByVal request As SaveJobScheduleRequest) As SaveJobScheduleResponse
        
        ''' <summary>
        ''' Async form of SaveJobSchedule, paired by the same Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/SaveJobSchedule", ReplyAction:="http://tempuri.org/IFileServerService/SaveJobScheduleResponse")>  _
        Function BeginSaveJobSchedule(ByVal request As SaveJobScheduleRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' A failed schedule save is only reported when this End call runs.
        ''' </summary>
        Function EndSaveJobSchedule(ByVal result As System.IAsyncResult) As SaveJobScheduleResponse
        
        ''' <summary>
        ''' Job save declares the data-error fault. Other failures arrive as a FaultException of
        ''' another kind.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/SaveJob", ReplyAction:="http://tempuri.org/IFileServerService/SaveJobResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/SaveJobDifsDataErrorExceptionFault",  _
            Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function SaveJob(ByVal request As SaveJobRequest) As SaveJobResponse
        
        ''' <summary>
        ''' Shares SaveJob's Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/SaveJob", ReplyAction:="http://tempuri.org/IFileServerService/SaveJobResponse")>  _
        Function BeginSaveJob(ByVal request As SaveJobRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Faults from SaveJob are thrown here.
        ''' </summary>
        Function EndSaveJob(ByVal result As System.IAsyncResult) As SaveJobResponse
        
        ''' <summary>
        ''' The wrapped fault Action joins to the usual operation-plus-fault pattern.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/CreatePackagesWithSchedule", ReplyAction:="http://tempuri.org/IFileServerService/CreatePackagesWithScheduleResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/CreatePackagesWithScheduleDifsDataE"& _ 
            "rrorExceptionFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function CreatePackagesWithSchedule(ByVal request As CreatePackagesWithScheduleRequest) As CreatePackagesWithScheduleResponse
        
        ''' <summary>
        ''' Async form of CreatePackagesWithSchedule.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/CreatePackagesWithSchedule", ReplyAction:="http://tempuri.org/IFileServerService/CreatePackagesWithScheduleResponse")>  _
        Function BeginCreatePackagesWithSchedule(ByVal request As CreatePackagesWithScheduleRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Data-error faults from package creation surface here.
        ''' </summary>
        Function EndCreatePackagesWithSchedule(ByVal result As System.IAsyncResult) As CreatePackagesWithScheduleResponse
        
        ''' <summary>
        ''' Declares two unrelated fault types. Catch FaultException(Of DifsTaskManagerException)
        ''' and FaultException(Of DifsMessageManagerException) separately, or catch their shared
        ''' base FaultException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/ExecuteJob", ReplyAction:="http://tempuri.org/IFileServerService/ExecuteJobResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsTaskManagerException), Action:="http://tempuri.org/IFileServerService/ExecuteJobDifsTaskManagerExceptionF"& _ 
            "ault", Name:="DifsTaskManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsMessageManagerException), Action:="http://tempuri.org/IFileServerService/ExecuteJobDifsMessageManagerExce"& _ 
            "ptionFault", Name:="DifsMessageManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function ExecuteJob(ByVal request As ExecuteJobRequest) As ExecuteJobResponse
        
        ''' <summary>
        ''' Shares ExecuteJob's Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/ExecuteJob", ReplyAction:="http://tempuri.org/IFileServerService/ExecuteJobResponse")>  _
        Function BeginExecuteJob(ByVal request As ExecuteJobRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Either of ExecuteJob's two fault types can be thrown here.
        ''' </summary>
        Function EndExecuteJob(ByVal result As System.IAsyncResult) As ExecuteJobResponse
        
        ''' <summary>
        ''' Can fault with data-error or task-manager detail, so handlers need both generic
        ''' FaultException types.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetPackageStatus", ReplyAction:="http://tempuri.org/IFileServerService/GetPackageStatusResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetPackageStatusDifsDataErrorExceptio"& _ 
            "nFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsTaskManagerException), Action:="http://tempuri.org/IFileServerService/GetPackageStatusDifsTaskManagerExcep"& _ 
            "tionFault", Name:="DifsTaskManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetPackageStatus(ByVal request As GetPackageStatusRequest) As GetPackageStatusResponse
        
        ''' <summary>
        ''' Async form of GetPackageStatus.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetPackageStatus", ReplyAction:="http://tempuri.org/IFileServerService/GetPackageStatusResponse")>  _
        Function BeginGetPackageStatus(ByVal request As GetPackageStatusRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Both declared fault types for GetPackageStatus surface here.
        ''' </summary>
        Function EndGetPackageStatus(ByVal result As System.IAsyncResult) As GetPackageStatusResponse
        
        ''' <summary>
        ''' Declares the same two fault types as GetPackageStatus.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/SavePackageStatus", ReplyAction:="http://tempuri.org/IFileServerService/SavePackageStatusResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/SavePackageStatusDifsDataErrorExcepti"& _ 
            "onFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsTaskManagerException), Action:="http://tempuri.org/IFileServerService/SavePackageStatusDifsTaskManagerExce"& _ 
            "ptionFault", Name:="DifsTaskManagerException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function SavePackageStatus(ByVal request As SavePackageStatusRequest) As SavePackageStatusResponse
        
        ''' <summary>
        ''' Shares SavePackageStatus's Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/SavePackageStatus", ReplyAction:="http://tempuri.org/IFileServerService/SavePackageStatusResponse")>  _
        Function BeginSavePackageStatus(ByVal request As SavePackageStatusRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' A failed status save is reported here with data-error or task-manager detail.
        ''' </summary>
        Function EndSavePackageStatus(ByVal result As System.IAsyncResult) As SavePackageStatusResponse
        
        ''' <summary>
        ''' Concept lookups declare only the data-error fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetConcepts", ReplyAction:="http://tempuri.org/IFileServerService/GetConceptsResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetConceptsDifsDataErrorExceptionFaul"& _ 
            "t", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetConcepts(ByVal request As GetConceptsRequest) As GetConceptsResponse
        
        ''' <summary>
        ''' Async form of GetConcepts, paired by the same Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetConcepts", ReplyAction:="http://tempuri.org/IFileServerService/GetConceptsResponse")>  _
        Function BeginGetConcepts(ByVal request As GetConceptsRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Faults from GetConcepts are thrown here.
        ''' </summary>
        Function EndGetConcepts(ByVal result As System.IAsyncResult) As GetConceptsResponse
        
        ''' <summary>
        ''' Declares the same data-error fault as GetConcepts.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetConceptById", ReplyAction:="http://tempuri.org/IFileServerService/GetConceptByIdResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetConceptByIdDifsDataErrorExceptio"& _ 
            "nFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetConceptById(ByVal request As GetConceptByIdRequest) As GetConceptByIdResponse
        
        ''' <summary>
        ''' Shares GetConceptById's Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetConceptById", ReplyAction:="http://tempuri.org/IFileServerService/GetConceptByIdResponse")>  _
        Function BeginGetConceptById(ByVal request As GetConceptByIdRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Faults from the lookup by id surface here.
        ''' </summary>
        Function EndGetConceptById(ByVal result As System.IAsyncResult) As GetConceptByIdResponse
        
        ''' <summary>
        ''' Declares the data-error fault like the other hierarchy lookups.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetGroupsByConceptId", ReplyAction:="http://tempuri.org/IFileServerService/GetGroupsByConceptIdResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetGroupsByConceptIdDifsDataErrorExce"& _ 
            "ptionFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetGroupsByConceptId(ByVal request As GetGroupsByConceptIdRequest) As GetGroupsByConceptIdResponse
        
        ''' <summary>
        ''' Async form of GetGroupsByConceptId.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetGroupsByConceptId", ReplyAction:="http://tempuri.org/IFileServerService/GetGroupsByConceptIdResponse")>  _
        Function BeginGetGroupsByConceptId(ByVal request As GetGroupsByConceptIdRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Faults from the group lookup are thrown here.
        ''' </summary>
        Function EndGetGroupsByConceptId(ByVal result As System.IAsyncResult) As GetGroupsByConceptIdResponse
        
        ''' <summary>
        ''' Declares the data-error fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetSitesByGroupId", ReplyAction:="http://tempuri.org/IFileServerService/GetSitesByGroupIdResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetSitesByGroupIdDifsDataErrorExcepti"& _ 
            "onFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetSitesByGroupId(ByVal request As GetSitesByGroupIdRequest) As GetSitesByGroupIdResponse
        
        ''' <summary>
        ''' Shares GetSitesByGroupId's Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetSitesByGroupId", ReplyAction:="http://tempuri.org/IFileServerService/GetSitesByGroupIdResponse")>  _
        Function BeginGetSitesByGroupId(ByVal request As GetSitesByGroupIdRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Faults from the site lookup surface here.
        ''' </summary>
        Function EndGetSitesByGroupId(ByVal result As System.IAsyncResult) As GetSitesByGroupIdResponse
        
        ''' <summary>
        ''' Declares the data-error fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetWorkstationsBySiteId", ReplyAction:="http://tempuri.org/IFileServerService/GetWorkstationsBySiteIdResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetWorkstationsBySiteIdDifsDataError"& _ 
            "ExceptionFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetWorkstationsBySiteId(ByVal request As GetWorkstationsBySiteIdRequest) As GetWorkstationsBySiteIdResponse
        
        ''' <summary>
        ''' Async form of GetWorkstationsBySiteId.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetWorkstationsBySiteId", ReplyAction:="http://tempuri.org/IFileServerService/GetWorkstationsBySiteIdResponse")>  _
        Function BeginGetWorkstationsBySiteId(ByVal request As GetWorkstationsBySiteIdRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Faults from the workstation lookup are thrown here.
        ''' </summary>
        Function EndGetWorkstationsBySiteId(ByVal result As System.IAsyncResult) As GetWorkstationsBySiteIdResponse
        
        ''' <summary>
        ''' Declares only the data-error fault, like the other workstation queries.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IFileServerService/GetUnRegisteredWorkstations", ReplyAction:="http://tempuri.org/IFileServerService/GetUnRegisteredWorkstationsResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(DifsDataErrorException), Action:="http://tempuri.org/IFileServerService/GetUnRegisteredWorkstationsDifsDataEr"& _ 
            "rorExceptionFault", Name:="DifsDataErrorException", [Namespace]:="http://schemas.datacontract.org/2004/07/CyvoFenFileServer.Exceptions")>  _
        Function GetUnRegisteredWorkstations(ByVal request As GetUnRegisteredWorkstationsRequest) As GetUnRegisteredWorkstationsResponse
        
        ''' <summary>
        ''' Shares GetUnRegisteredWorkstations' Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/IFileServerService/GetUnRegisteredWorkstations", ReplyAction:="http://tempuri.org/IFileServerService/GetUnRegisteredWorkstationsResponse")>  _
        Function BeginGetUnRegisteredWorkstations(ByVal request As GetUnRegisteredWorkstationsRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Data-error faults from this query surface here.
        ''' </summary>
        Function EndGetUnRegisteredWorkstations(ByVal result As System.IAsyncResult) As GetUnRegisteredWorkstationsResponse
    End Interface
End Namespace
