Namespace CompositeUI.SmartParts

    ''' <summary>Marks a control that is shown in a workspace.</summary>
    <AttributeUsage(AttributeTargets.Class)>
    Public Class SmartPartAttribute
        Inherits Attribute
    End Class

    ''' <summary>
    ''' Holds the title and description passed along with a smart part to IWorkspace.Show; both are
    ''' set once in the constructor.
    ''' </summary>
    Public Class SmartPartInfo

        Private ReadOnly m_Title As String
        Private ReadOnly m_Description As String

        Public Sub New(ByVal title As String, ByVal description As String)
            m_Title = title
            m_Description = description
        End Sub

        Public ReadOnly Property Title() As String
            Get
                Return m_Title
            End Get
        End Property

        Public ReadOnly Property Description() As String
            Get
                Return m_Description
            End Get
        End Property
    End Class

    ''' <summary>An area of the shell that shows smart parts.</summary>
    Public Interface IWorkspace
        Sub Show(ByVal smartPart As Object)
        ''' <summary>
        ''' With this overload the workspace gets a title and description for the smart part as
        ''' well; what it does with them is up to the implementation.
        ''' </summary>
        Sub Show(ByVal smartPart As Object, ByVal smartPartInfo As SmartPartInfo)
    End Interface

End Namespace
