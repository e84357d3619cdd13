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

    ''' <summary>
    ''' Writes the simple public properties as child elements of a new element under parent.
    ''' Guids, lists and unset dates are left out; Y/N flags are written as Y or N, and an N flag
    ''' only with includeNTags.
    ''' </summary>
    Friend Function AppendTo(ByVal parent As Xml.XmlNode, ByVal name As String, ByVal includeNTags As Boolean) As Xml.XmlNode
        Dim node As Xml.XmlNode = parent.AppendChild(parent.OwnerDocument.CreateElement(name))
        For Each p As Reflection.PropertyInfo In Me.GetType.GetProperties
            Dim value As Object = p.GetValue(Me, Nothing)
            If value Is Nothing OrElse TypeOf value Is Guid OrElse TypeOf value Is ICollection OrElse (TypeOf value Is Date AndAlso CDate(value) = Date.MinValue) Then Continue For
            Dim text As String = value.ToString
            If TypeOf value Is Date Then text = CDate(value).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture)
            If p.IsDefined(GetType(YNAttribute), True) Then
                text = If(GetBooleanValue(text, p.Name), "Y", "N")
                If text = "N" AndAlso Not includeNTags Then Continue For
            End If
            Dim child As Xml.XmlNode = node.AppendChild(parent.OwnerDocument.CreateElement(p.Name))
            If text.Length > 0 Then child.InnerText = text
        Next
        Return node
    End Function
End Class

''' <summary>
''' Marks a String property that holds a Y/N flag; it also takes True/False.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> Public Class YNAttribute
    Inherits Attribute
End Class
End Namespace
