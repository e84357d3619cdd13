Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Text

''' <summary>
''' Friend, so these extension methods can only be called from inside this assembly.
''' </summary>
Friend Module ExtensionMethods

    ''' <summary>
    ''' Translates a Y/N flag to a boolean value.
    ''' </summary>
    ''' <param name="data">Data to translate.</param>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function YNFlagToBoolean(ByVal data As String) As Boolean
        ' The match ignores case, so "y" and "n" also count. A Nothing argument throws
        ' NullReferenceException here.
        If data.ToUpper = "N" Then
            Return False
        ElseIf data.ToUpper = "Y" Then
            Return True
        Else
            ' Any other text, including an empty string, reads as False.
            Return False
        End If
    End Function

    ''' <summary>
    ''' Translates a boolean to Y/N flag value.
    ''' </summary>
    ''' <param name="data">Data to translate.</param>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function BooleanToYNFlag(ByVal data As Boolean) As String
        If data = True Then
            Return "Y"
        ElseIf data = False Then
            Return "N"
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Serializes an object a string of Xml data.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function SerializeToXmlString(Of T)(ByVal ToSerialize As T) As String
        Dim strex As String = String.Empty
        Using memoryStream As New MemoryStream()
            ' The serializer is built for the declared type T, so a derived instance that T does
            ' not declare fails to serialize.
            Dim xs As New XmlSerializer(GetType(T))
            Dim xswr As New XmlTextWriter(memoryStream, New UTF8Encoding(False))
            xs.Serialize(xswr, ToSerialize)
            strex = UTF8ByteArrayToString(memoryStream.ToArray())
        End Using

        Return strex
    End Function

    ''' <summary>
    ''' Deserializes Xml string into an object of type T.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function DeserializeXmlString(Of T)(ByVal XmlString As String) As T
        Dim objOut As T = Nothing
        Using mem As New MemoryStream(StringToUTF8ByteArray(XmlString))
            Dim xs As New XmlSerializer(GetType(T))
            Dim xswr As New XmlTextWriter(mem, Encoding.UTF8)
            ' The encoding is read from the bytes themselves. Empty or malformed XML throws
            ' InvalidOperationException.
            objOut = CType(xs.Deserialize(mem), T)
        End Using
        Return objOut
    End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Function UTF8ByteArrayToString(ByVal ArrBytes As Byte()) As String
        Dim enc As New UTF8Encoding()
        ' Invalid byte sequences decode to U+FFFD instead of throwing.
        Return enc.GetString(ArrBytes)
    End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Function StringToUTF8ByteArray(ByVal XmlString As String) As Byte()
        Dim enc As UTF8Encoding = New UTF8Encoding
        ' A Nothing argument throws ArgumentNullException.
        Return enc.GetBytes(XmlString)
    End Function

End Module
