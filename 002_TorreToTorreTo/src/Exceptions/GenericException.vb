Namespace Exceptions
    ''' <summary>
    ''' An error raised by the library, with the place where it was raised.
    ''' </summary>
    Public Class GenericException
        Inherits Exception

        Private _location As String

        Public Sub New(ByVal Message As String, ByVal Location As String)
            MyBase.New(Message)
            _location = Location
            Me.Source = Location
        End Sub

        ''' <summary>
        ''' The member and file that raised the error.
        ''' </summary>
        Public ReadOnly Property Location() As String
            Get
                Return _location
            End Get
        End Property
    End Class
End Namespace
