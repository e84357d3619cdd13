Namespace Licensing

    ''' <summary>
    ''' Implemented by a module to list the licensed features it holds.
    ''' </summary>
    Public Interface ILicensable
        ReadOnly Property Features As List(Of FeatureItem)
    End Interface

    ''' <summary>
    ''' One licensed feature: its name (as asked of Utilities.HasFeature), description, web page and limits.
    ''' </summary>
    Public Class FeatureItem
        Public ReadOnly Property Name As String
        Public ReadOnly Property Description As String
        Public ReadOnly Property Enabled As Boolean
        Public ReadOnly Property Url As String
        Public ReadOnly Property Limits As Dictionary(Of String, String)

        Public Sub New(name As String, description As String, enabled As Boolean, url As String, limits As Dictionary(Of String, String))
            Me.Name = name
            Me.Description = description
            Me.Enabled = enabled
            Me.Url = url
            Me.Limits = limits
        End Sub
    End Class

End Namespace
