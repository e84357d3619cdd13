Namespace CompositeUI.Commands

    ''' <summary>
    ''' A named action of a work item. Execute runs every handler attached to it, passing the
    ''' arguments in a CommandEventArgs.
    ''' </summary>
    Public Class Command
        Friend ReadOnly Handlers As New List(Of EventHandler)

        Public Sub New()
        End Sub

        Public Overridable Sub Execute(ByVal ParamArray args() As Object)
            For Each h As EventHandler In Handlers.ToArray()
                h(Me, New CommandEventArgs(args))
            Next
        End Sub
    End Class

    Public Class CommandEventArgs
        Inherits EventArgs

        Private ReadOnly m_Arguments As Object()

        Public Sub New(ByVal args As Object())
            m_Arguments = If(args, New Object() {})
        End Sub

        Public ReadOnly Property Arguments() As Object()
            Get
                Return m_Arguments
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Marks a method (sender As Object, e As EventArgs) that runs when the named command of
    ''' the declaring work item is executed.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Method, AllowMultiple:=True)>
    Public Class CommandHandlerAttribute
        Inherits Attribute

        Public ReadOnly CommandName As String

        Public Sub New(ByVal commandName As String)
            Me.CommandName = commandName
        End Sub
    End Class

End Namespace
