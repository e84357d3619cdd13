' A SOAP client for a single remote operation, ReportError, which takes report text and image
' bytes and returns a Boolean. The endpoint is read from application settings when the client is
' constructed. The Url and UseDefaultCredentials overrides keep a flag so that default
' credentials, switched on automatically for a local endpoint, are switched off again if the URL
' later moves elsewhere, unless a caller chose them explicitly. The asynchronous path queues the
' same call with InvokeAsync and raises ReportErrorCompleted, whose event arguments rethrow a
' failure when Result is read.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ErrorReporting
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ErrorReportingSoap", [Namespace]:="http://reports.example/ErrorReporting")>  _
    Public Class ErrorReporting
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private ReportErrorOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the credentials choice counts as deliberate, either because the property
        ''' setter was used or because the endpoint was not local at construction. It is False only
        ''' after the constructor turned default credentials on for a local endpoint.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.CyvoFen_Desktop_ErrorReporting_ErrorReporting
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event ReportErrorCompleted As ReportErrorCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://reports.example/ErrorReporting/ReportError", RequestNamespace:="http://reports.example/ErrorReporting", ResponseNamespace:="http://reports.example/ErrorReporting", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReportError(ByVal Data As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal ScreenCapture() As Byte) As Boolean
            ' Invoke sends the two arguments in this order. Element 0 of the results is the
            ' service's Boolean return value.
            Dim results() As Object = Me.Invoke("ReportError", New Object() {Data, ScreenCapture})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ReportErrorAsync(ByVal Data As String, ByVal ScreenCapture() As Byte)
            Me.ReportErrorAsync(Data, ScreenCapture, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ReportErrorAsync(ByVal Data As String, ByVal ScreenCapture() As Byte, ByVal userState As Object)
            ' The callback delegate is created once and reused for every later asynchronous call
            ' on this instance.
            If (Me.ReportErrorOperationCompleted Is Nothing) Then
                Me.ReportErrorOperationCompleted = AddressOf Me.OnReportErrorOperationCompleted
            End If
            Me.InvokeAsync("ReportError", New Object() {Data, ScreenCapture}, Me.ReportErrorOperationCompleted, userState)
        End Sub
        
        Private Sub OnReportErrorOperationCompleted(ByVal arg As Object)
            ' When nothing has subscribed to ReportErrorCompleted, the outcome of the call is
            ' dropped.
            If (Not (Me.ReportErrorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReportErrorCompleted(Me, New ReportErrorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal webServiceUrl As String) As Boolean
            If ((webServiceUrl Is Nothing)  _
                        OrElse (webServiceUrl Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(webServiceUrl)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub ReportErrorCompletedEventHandler(ByVal sender As Object, ByVal e As ReportErrorCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReportErrorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws instead of returning when the call failed or was cancelled, so the
                ' Boolean is read only after a successful completion.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
