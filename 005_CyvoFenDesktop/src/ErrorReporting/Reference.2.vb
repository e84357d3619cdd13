Option Strict On
Option Explicit On


Namespace ErrorReporting
    
    ''' <summary>
    ''' This is the handler signature for the ReportError call's completion event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub ReportErrorCompletedEventHandler(ByVal sender As Object, ByVal e As ReportErrorCompletedEventArgs)
    
End Namespace
