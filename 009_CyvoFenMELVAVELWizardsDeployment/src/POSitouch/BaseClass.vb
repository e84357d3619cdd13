Namespace POSitouch
<Serializable()> Public MustInherit Class BaseClass
    Friend Overridable Sub OnSerialize()

    End Sub

    Protected Function GetBooleanValue(ByVal value As String, ByVal PropertyName As String) As Boolean
        Dim b As Boolean = False

        ' Matching ignores case, so "yes" and "True" both pass. Nothing throws
        ' NullReferenceException, and empty or other text throws NotSupportedException.
        Select Case value.ToUpper
            Case "Y", "YES", "TRUE" : b = True
            Case "N", "NO", "FALSE" : b = False
            Case Else : Throw New NotSupportedException(String.Format("You must set this the {0} property to either 'True', 'False', 'Y', or 'N'", PropertyName))
        End Select

        Return b
    End Function
End Class
End Namespace
