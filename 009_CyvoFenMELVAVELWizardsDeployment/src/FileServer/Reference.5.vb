Option Strict On
Option Explicit On


Namespace FileServer
    
    ''' <summary>
    ''' Carries the reply of one asynchronous CreatePackagesWithSchedule call to its completion
    ''' handler. Errors and cancellation surface only when Result is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class CreatePackagesWithScheduleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the call's output values. Result uses only index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Error, cancellation and user state go to the base class. The results array is stored
        ''' unchecked, so a bad array only fails when Result is read.
        ''' </summary>
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array reference is kept as given, not copied, so later changes the caller makes
            ' to it show up in Result.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.CreatePackagesWithScheduleResponse
            Get
                ' This must run before the results array is touched. A failed call then throws
                ' TargetInvocationException wrapping Error, and a cancelled one throws
                ' InvalidOperationException. Without it, the caller would get an indexing or cast
                ' error, or a reply from a call that did not succeed.
                Me.RaiseExceptionIfNecessary
                ' Only the first element is read, and any further entries are ignored. A Nothing
                ' or empty array throws here. An element of another type throws
                ' InvalidCastException, and a Nothing element comes back as Nothing.
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.CreatePackagesWithScheduleResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for ExecuteJob: the reply sits at index 0 of the results array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ExecuteJobCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.ExecuteJobResponse
            Get
                ' Throws for a failed or cancelled job call before any cast is tried.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.ExecuteJobResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for GetPackageStatus.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetPackageStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetPackageStatusResponse
            Get
                ' A failed or cancelled status read throws here instead of returning a status.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetPackageStatusResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for SavePackageStatus. Reading Result is the only way a failed save surfaces.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SavePackageStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SavePackageStatusResponse
            Get
                ' Throws if the save failed or was cancelled, so a missing exception here means
                ' the call completed.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.SavePackageStatusResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for GetConcepts.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetConceptsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptsResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptsResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for GetConceptById.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetConceptByIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptByIdResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetConceptByIdResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for GetGroupsByConceptId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetGroupsByConceptIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetGroupsByConceptIdResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetGroupsByConceptIdResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for GetSitesByGroupId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetSitesByGroupIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetSitesByGroupIdResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetSitesByGroupIdResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for GetWorkstationsBySiteId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetWorkstationsBySiteIdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetWorkstationsBySiteIdResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetWorkstationsBySiteIdResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for GetUnRegisteredWorkstations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetUnRegisteredWorkstationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetUnRegisteredWorkstationsResponse
            Get
                ' Each lookup's Result checks for error and cancellation before the cast, as here.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CyvoFen.MELVAVEL.Wizards.Deployment.FileServer.GetUnRegisteredWorkstationsResponse)
            End Get
        End Property
    End Class
    
End Namespace
