''' <summary>
''' One shared dictionary for the whole process, so every wizard sees the same keys; a key written
''' by one wizard stays until overwritten or the dictionary is replaced.
''' </summary>
Public NotInheritable Class WizardsSessionUtilities

    ' Static dicitionary that holds all key-value pairs
    Public Shared Property SessionDictionary() As Dictionary(Of String, Object)
        Get
            Return m_SessionDictionary
        End Get
        Set(value As Dictionary(Of String, Object))
            m_SessionDictionary = value
        End Set
    End Property
    Private Shared m_SessionDictionary As New Dictionary(Of String, Object)
    ' Private ctor so that no instance of this class
    ' can be created. Utility classes should not
    ' have instances.
    Private Sub New()

    End Sub

    Public Shared Function GetKeys() As List(Of String)

        ' Returns a separate list, so it can be iterated while the dictionary changes.
        Return SessionDictionary.Keys.ToList

    End Function

    Public Shared Function GetSessionValue(ByVal key As String) As Object
        ' A missing key and a key stored with Nothing both give Nothing.
        Dim returnValue As Object = Nothing
        ' Is the key in the dictionary? If yes, then fetch 
        ' the value. If key doesn't exist, then we 
        ' return Nothing/null.
        If SessionDictionary.Keys.Contains(key) Then

            returnValue = SessionDictionary(key)
        End If

        Return returnValue
    End Function


    ''' <summary>
    ''' Existing values are overwritten without warning.
    ''' </summary>
    Public Shared Sub SetSessionValue(ByVal key As String, ByVal value As Object)

        ' If keys doesn't exist, then add this key value pair
        ' into our dictionary. 
        ' If the key exists, then update the key value with this 
        ' value.

        If Not SessionDictionary.Keys.Contains(key) Then

            SessionDictionary.Add(key, value)

        Else

            SessionDictionary(key) = value

        End If
    End Sub

End Class
