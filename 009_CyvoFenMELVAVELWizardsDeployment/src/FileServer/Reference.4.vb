Option Strict On
Option Explicit On


Namespace FileServer
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetJobsByWorkStationsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetJobsByWorkStationsResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetJobsByWorkStationsResult As System.Collections.Generic.List(Of JobDTO)
        
        ''' <summary>
        ''' Leaves the list at Nothing. A response built this way reports no jobs at all, not an
        ''' empty list.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetJobsByWorkStationsResult As System.Collections.Generic.List(Of JobDTO))
            MyBase.New
            ' The list is kept by reference, not copied, so later changes to it are seen through
            ' this field.
            Me.GetJobsByWorkStationsResult = GetJobsByWorkStationsResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetJobSchedule", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetJobScheduleRequest
        
        ''' <summary>
        ''' Request wrappers are named after the operation itself, here GetJobSchedule, while
        ''' response wrappers add "Response". The class name ends in Request, but only WrapperName
        ''' decides the element name that is sent.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public jobId As System.Guid
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal jobId As System.Guid)
            MyBase.New
            Me.jobId = jobId
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetJobScheduleResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetJobScheduleResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetJobScheduleResult As Schedule
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetJobScheduleResult As Schedule)
            MyBase.New
            Me.GetJobScheduleResult = GetJobScheduleResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SaveJobSchedule", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class SaveJobScheduleRequest
        
        ''' <summary>
        ''' jobId is written first (Order 0) and schedule second (Order 1). The constructor takes
        ''' them in the same sequence.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public jobId As System.Guid
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public schedule As Schedule
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal jobId As System.Guid, ByVal schedule As Schedule)
            MyBase.New
            Me.jobId = jobId
            Me.schedule = schedule
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SaveJobScheduleResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class SaveJobScheduleResponse
        
        ''' <summary>
        ''' Boolean is a value type, so a response created with the parameterless constructor also
        ''' reports False. False alone does not show which way the save went.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public SaveJobScheduleResult As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal SaveJobScheduleResult As Boolean)
            MyBase.New
            Me.SaveJobScheduleResult = SaveJobScheduleResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SaveJob", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class SaveJobRequest
        
        ''' <summary>
        ''' The whole JobDTO travels as the single body member. Fields on JobDTO that are left at
        ''' Nothing are sent that way.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public jobDTO As JobDTO
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal jobDTO As JobDTO)
            MyBase.New
            Me.jobDTO = jobDTO
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SaveJobResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class SaveJobResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public SaveJobResult As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal SaveJobResult As Boolean)
            MyBase.New
            Me.SaveJobResult = SaveJobResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="CreatePackagesWithSchedule", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class CreatePackagesWithScheduleRequest
        
        ''' <summary>
        ''' The Order values 0 to 3 fix the element sequence inside the CreatePackagesWithSchedule
        ''' wrapper: jobName, packageDTOs, schedule, jobDescription. Changing an Order value or a
        ''' Namespace changes the message layout, and an endpoint expecting the old layout will no
        ''' longer match, even if the constructor stays the same.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public jobName As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public packageDTOs As System.Collections.Generic.List(Of PackageDTO)
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public schedule As Schedule
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public jobDescription As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The parameters follow the same sequence as the Order values. The attributes, not this
        ''' parameter list, decide the layout on the wire.
        ''' </summary>
        Public Sub New(ByVal jobName As String, ByVal packageDTOs As System.Collections.Generic.List(Of PackageDTO), ByVal schedule As Schedule, ByVal jobDescription As String)
            MyBase.New
            Me.jobName = jobName
            Me.packageDTOs = packageDTOs
            Me.schedule = schedule
            Me.jobDescription = jobDescription
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="CreatePackagesWithScheduleResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class CreatePackagesWithScheduleResponse
        
        ''' <summary>
        ''' A single Boolean covers the whole batch of packages. Nothing here reports which package,
        ''' if any, caused a False.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public CreatePackagesWithScheduleResult As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CreatePackagesWithScheduleResult As Boolean)
            MyBase.New
            Me.CreatePackagesWithScheduleResult = CreatePackagesWithScheduleResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ExecuteJob", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class ExecuteJobRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public jobId As System.Guid
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal jobId As System.Guid)
            MyBase.New
            Me.jobId = jobId
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ExecuteJobResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class ExecuteJobResponse
        
        ''' <summary>
        ''' Same single-Boolean pattern as the save responses. False is also the default when the
        ''' field is never set.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public ExecuteJobResult As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal ExecuteJobResult As Boolean)
            MyBase.New
            Me.ExecuteJobResult = ExecuteJobResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetPackageStatus", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetPackageStatusRequest
        
        ''' <summary>
        ''' All four filters are Nullable, so each can be left as Nothing and sent unset. They are
        ''' the only request fields in this file that can be unset. What an unset filter selects is
        ''' decided by the service, not here.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public jobId As System.Nullable(Of System.Guid)
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public packageId As System.Nullable(Of System.Guid)
        
        ''' <summary>
        ''' minDate and maxDate are sent exactly as given. Nothing here compares them or requires
        ''' both to be set together.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public minDate As System.Nullable(Of Date)
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public maxDate As System.Nullable(Of Date)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Passing Nothing for any argument leaves that one filter unset and does not affect the
        ''' others.
        ''' </summary>
        Public Sub New(ByVal jobId As System.Nullable(Of System.Guid), ByVal packageId As System.Nullable(Of System.Guid), ByVal minDate As System.Nullable(Of Date), ByVal maxDate As System.Nullable(Of Date))
            MyBase.New
            Me.jobId = jobId
            Me.packageId = packageId
            Me.minDate = minDate
            Me.maxDate = maxDate
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetPackageStatusResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetPackageStatusResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetPackageStatusResult As System.Collections.Generic.List(Of PackageStatusDTO)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetPackageStatusResult As System.Collections.Generic.List(Of PackageStatusDTO))
            MyBase.New
            Me.GetPackageStatusResult = GetPackageStatusResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SavePackageStatus", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class SavePackageStatusRequest
        
        ''' <summary>
        ''' status is of type packagestatus, which is a different type from the PackageStatusDTO
        ''' items that GetPackageStatus returns. The save and the query do not share a type.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public status As packagestatus
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal status As packagestatus)
            MyBase.New
            Me.status = status
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SavePackageStatusResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class SavePackageStatusResponse
        
        ''' <summary>
        ''' This wrapper has no body members, so the reply is only the empty
        ''' SavePackageStatusResponse element and carries no value back.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetConcepts", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetConceptsRequest
        
        ''' <summary>
        ''' showDisabled and cascadeGet are sent as given, and both are False under the
        ''' parameterless constructor. The same pair follows the id at Orders 1 and 2 in the
        ''' concept-by-id, group and site requests.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public showDisabled As Boolean
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public cascadeGet As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal showDisabled As Boolean, ByVal cascadeGet As Boolean)
            MyBase.New
            Me.showDisabled = showDisabled
            Me.cascadeGet = cascadeGet
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetConceptsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetConceptsResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetConceptsResult As System.Collections.Generic.List(Of ConceptDTO)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetConceptsResult As System.Collections.Generic.List(Of ConceptDTO))
            MyBase.New
            Me.GetConceptsResult = GetConceptsResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetConceptById", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetConceptByIdRequest
        
        ''' <summary>
        ''' conceptId must stay at Order 0, ahead of the two flags. Moving it changes the element
        ''' sequence inside the GetConceptById wrapper.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public conceptId As System.Guid
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public showDisabled As Boolean
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public cascadeGet As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal conceptId As System.Guid, ByVal showDisabled As Boolean, ByVal cascadeGet As Boolean)
            MyBase.New
            Me.conceptId = conceptId
            Me.showDisabled = showDisabled
            Me.cascadeGet = cascadeGet
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetConceptByIdResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetConceptByIdResponse
        
        ''' <summary>
        ''' A single ConceptDTO, not a list. It is left at Nothing when this class is built with the
        ''' parameterless constructor.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetConceptByIdResult As ConceptDTO
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetConceptByIdResult As ConceptDTO)
            MyBase.New
            Me.GetConceptByIdResult = GetConceptByIdResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetGroupsByConceptId", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetGroupsByConceptIdRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public conceptId As System.Guid
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public showDisabled As Boolean
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public cascadeGet As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal conceptId As System.Guid, ByVal showDisabled As Boolean, ByVal cascadeGet As Boolean)
            MyBase.New
            Me.conceptId = conceptId
            Me.showDisabled = showDisabled
            Me.cascadeGet = cascadeGet
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetGroupsByConceptIdResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetGroupsByConceptIdResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetGroupsByConceptIdResult As System.Collections.Generic.List(Of GroupDTO)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetGroupsByConceptIdResult As System.Collections.Generic.List(Of GroupDTO))
            MyBase.New
            Me.GetGroupsByConceptIdResult = GetGroupsByConceptIdResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetSitesByGroupId", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetSitesByGroupIdRequest
        
        ''' <summary>
        ''' Same three-member layout as GetGroupsByConceptIdRequest, with groupId in place of
        ''' conceptId.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public groupId As System.Guid
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public showDisabled As Boolean
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public cascadeGet As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal groupId As System.Guid, ByVal showDisabled As Boolean, ByVal cascadeGet As Boolean)
            MyBase.New
            Me.groupId = groupId
            Me.showDisabled = showDisabled
            Me.cascadeGet = cascadeGet
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetSitesByGroupIdResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetSitesByGroupIdResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetSitesByGroupIdResult As System.Collections.Generic.List(Of SiteDTO)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetSitesByGroupIdResult As System.Collections.Generic.List(Of SiteDTO))
            MyBase.New
            Me.GetSitesByGroupIdResult = GetSitesByGroupIdResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetWorkstationsBySiteId", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetWorkstationsBySiteIdRequest
        
        ''' <summary>
        ''' Unlike the concept, group and site requests, this one has no cascadeGet member, only
        ''' siteId and showDisabled.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public siteId As System.Guid
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public showDisabled As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal siteId As System.Guid, ByVal showDisabled As Boolean)
            MyBase.New
            Me.siteId = siteId
            Me.showDisabled = showDisabled
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetWorkstationsBySiteIdResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetWorkstationsBySiteIdResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetWorkstationsBySiteIdResult As System.Collections.Generic.List(Of WorkstationDTO)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetWorkstationsBySiteIdResult As System.Collections.Generic.List(Of WorkstationDTO))
            MyBase.New
            Me.GetWorkstationsBySiteIdResult = GetWorkstationsBySiteIdResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetUnRegisteredWorkstations", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetUnRegisteredWorkstationsRequest
        
        ''' <summary>
        ''' showDisabled is the only member and sits at Order 0. There is no id and no cascadeGet.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public showDisabled As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal showDisabled As Boolean)
            MyBase.New
            Me.showDisabled = showDisabled
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetUnRegisteredWorkstationsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetUnRegisteredWorkstationsResponse
        
        ''' <summary>
        ''' Returns the same WorkstationDTO list type as GetWorkstationsBySiteIdResponse, so code
        ''' handling the list can serve both replies.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetUnRegisteredWorkstationsResult As System.Collections.Generic.List(Of WorkstationDTO)
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetUnRegisteredWorkstationsResult As System.Collections.Generic.List(Of WorkstationDTO))
            MyBase.New
            Me.GetUnRegisteredWorkstationsResult = GetUnRegisteredWorkstationsResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class SendFileByVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The array is stored as handed in and its length is never checked here. An empty array
        ''' makes Result throw IndexOutOfRangeException once the error and cancel checks have
        ''' passed.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' exception and cancelled go to the base class, which is what Result consults. userState
        ''' comes back unchanged, so a handler can match this completion to the call that started
        ''' it.
        ''' </summary>
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As DownLoadFileByVersionInfo
            Get
                ' RaiseExceptionIfNecessary throws before results is touched. It throws
                ' InvalidOperationException if the call was cancelled, and
                ' TargetInvocationException with Error as the inner exception if the call failed.
                ' Handlers should check Cancelled and Error before reading Result.
                Me.RaiseExceptionIfNecessary
                ' Only the first slot of results is read, and it holds the call's return value.
                ' CType gives Nothing when that slot is Nothing and throws InvalidCastException
                ' when it holds any other type.
                Return CType(Me.results(0),DownLoadFileByVersionInfo)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class SendFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same contract as SendFileByVersionCompletedEventArgs: Result throws on a failed or
        ''' cancelled call, otherwise it casts results(0) to DownLoadFileInfo.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As DownLoadFileInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DownLoadFileInfo)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class SendFileByDateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same contract as SendFileByVersionCompletedEventArgs, with Result cast to
        ''' DownLoadFileByDateInfo.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As DownLoadFileByDateInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DownLoadFileByDateInfo)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class SaveFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same contract as SendFileByVersionCompletedEventArgs, with Result cast to
        ''' SaveFileResponse.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As SaveFileResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SaveFileResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetFileListingCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same contract as SendFileByVersionCompletedEventArgs, with Result cast to
        ''' GetFileListingResponse.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetFileListingResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetFileListingResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetFileInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same contract as SendFileByVersionCompletedEventArgs, with Result cast to
        ''' GetFileInfoResponse.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetFileInfoResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetFileInfoResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class SendUpdatedFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same contract as SendFileByVersionCompletedEventArgs, with Result cast to
        ''' DownLoadUpdatedFileInfo.
        ''' </summary>
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As DownLoadUpdatedFileInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DownLoadUpdatedFileInfo)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetJobCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetJobResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetJobResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetJobByWorkStationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetJobByWorkStationResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetJobByWorkStationResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetJobsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetJobsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetJobsResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetJobsByWorkStationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Result returns the whole GetJobsByWorkStationsResponse. The job list is its
        ''' GetJobsByWorkStationsResult field, which can be Nothing, as shown by that class's
        ''' parameterless constructor.
        ''' </summary>
        Public ReadOnly Property Result() As GetJobsByWorkStationsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetJobsByWorkStationsResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetJobScheduleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Result is the GetJobScheduleResponse wrapper. The Schedule itself is its
        ''' GetJobScheduleResult field.
        ''' </summary>
        Public ReadOnly Property Result() As GetJobScheduleResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetJobScheduleResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class SaveJobScheduleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Result is the SaveJobScheduleResponse wrapper. The Boolean outcome is its
        ''' SaveJobScheduleResult field.
        ''' </summary>
        Public ReadOnly Property Result() As SaveJobScheduleResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SaveJobScheduleResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class SaveJobCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Result is the SaveJobResponse wrapper. The Boolean outcome is its SaveJobResult field,
        ''' which is False by default.
        ''' </summary>
        Public ReadOnly Property Result() As SaveJobResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SaveJobResponse)
            End Get
        End Property
    End Class
    
End Namespace
