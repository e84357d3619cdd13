Namespace Exceptions
    ''' <summary>
    ''' An error raised by the library; Source names the member and file that raised it.
    ''' </summary>
    Public Class GenericException
        Inherits Exception

        Public Sub New(ByVal Message As String, ByVal Location As String)
            MyBase.New(Message)
            Me.Source = Location
        End Sub
    End Class
End Namespace
