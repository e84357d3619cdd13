Namespace Licensing

    ''' <summary>
    ''' Implemented by a module to list the licensed features it holds.
    ''' </summary>
    Public Interface ILicensable
        ReadOnly Property Features As List(Of FeatureItem)
    End Interface

    ''' <summary>
    ''' One licensed feature as a module lists it (name, description, enabled, web page, limits). Nothing
    ''' here reads a feature back: HasFeature asks the licence library.
    ''' </summary>
    Public Class FeatureItem
        Public Sub New(name As String, description As String, enabled As Boolean, url As String, limits As Dictionary(Of String, String))
        End Sub
    End Class

End Namespace
