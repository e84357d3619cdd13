' Wraps one XML document held either in a file, stored as plain XML or as Base64 text, or in a
' string given to the constructor. When built from a string, every method works on that in-memory
' document and nothing is saved. When built from a file name, each call loads the file afresh and
' each edit is saved straight back, so no document survives between calls. Encrypted chooses the
' file format and must be set before any call that reads or writes the file.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Xml

Namespace File
    Public Class XML
        Implements IDisposable
        Dim m_FileName As String = ""
        ''' <summary>
        ''' Set only when the constructor receives XML text. Nothing here means every method loads
        ''' m_FileName anew.
        ''' </summary>
        Dim m_xDoc As XmlDocument = Nothing
        Dim m_Encrypted As Boolean = False
        ''' <summary>
        ''' When True, the file holds the Base64 form of the XML text encoded with Encoding.Default,
        ''' and every load and save in this class uses that form.
        ''' </summary>
        Public Property Encrypted() As Boolean
            Get
                Return m_Encrypted
            End Get
            Set(ByVal value As Boolean)
                m_Encrypted = value
            End Set
        End Property

        ''' <summary>
        ''' A non-empty FileName wins and the XML argument is then ignored. If neither is given,
        ''' LoadXml("") throws XmlException.
        ''' </summary>
        Public Sub New(Optional ByVal FileName As String = "", Optional ByVal XML As String = "")
            If FileName <> "" Then
                m_FileName = FileName
            Else
                'Passed document is a string
                m_xDoc = New XmlDocument
                m_xDoc.LoadXml(XML)
            End If
        End Sub
#Region "Methods"
        ''' <summary>
        ''' A file-backed read returns a fresh document, so edits to it reach disk only through
        ''' Write. Any load or decode failure returns Nothing. A string-backed read returns m_xDoc
        ''' itself.
        ''' </summary>
        Public Function Read() As XmlDocument
            If m_xDoc Is Nothing Then
                Try
                    Dim xDoc As New XmlDocument
                    If Not Encrypted Then
                        xDoc.Load(m_FileName)
                    Else
                        ' Decoding mirrors the save path: Base64 text becomes bytes, then a string
                        ' through Encoding.Default.
                        xDoc.LoadXml(System.Text.Encoding.Default.GetString(Convert.FromBase64String(System.IO.File.ReadAllText(m_FileName))))
                    End If
                    Return xDoc
                Catch ex As Exception
                    Return Nothing
                End Try
            Else
                Return m_xDoc
            End If
        End Function
        ''' <summary>
        ''' Saves to m_FileName in the current format. When the instance was built from a string,
        ''' the file name is empty, the save throws and Write returns False.
        ''' </summary>
        Public Function Write(ByVal XML As XmlDocument) As Boolean
            Try
                If Not Encrypted Then
                    XML.Save(m_FileName)
                Else
                    System.IO.File.WriteAllText(m_FileName, System.Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(XML.OuterXml)))
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Returns only the first match, and an invalid query or load failure returns Nothing. For
        ''' a file-backed instance the node belongs to a document that is then discarded, so
        ''' changing the node does not change the file.
        ''' </summary>
        Public Function XPathQuery(ByVal Query As String) As XmlNode
            Dim xdoc As XmlDocument
            Try
                If m_xDoc Is Nothing Then
                    xdoc = New XmlDocument
                    If Not Encrypted Then
                        xdoc.Load(m_FileName)
                    Else
                        xdoc.LoadXml(System.Text.Encoding.Default.GetString(Convert.FromBase64String(System.IO.File.ReadAllText(m_FileName))))
                    End If
                Else
                    xdoc = m_xDoc
                End If
                Return xdoc.SelectSingleNode(Query)

            Catch ex As Exception
                Return Nothing
            Finally
                If m_xDoc Is Nothing Then
                    xdoc = Nothing
                End If
            End Try
        End Function
        ''' <summary>
        ''' Unlike XPathQuery there is no Try here, so load failures throw. DefaultValue is used
        ''' only when no node matches.
        ''' </summary>
        Public Function GetConfigValue(ByVal XPath As String, ByVal Key As String, Optional ByVal DefaultValue As String = "") As String
            Dim strRet As String = ""
            Dim xDoc As XmlDocument
            If m_xDoc Is Nothing Then
                xDoc = New XmlDocument
                If Not Encrypted Then
                    xDoc.Load(m_FileName)
                Else
                    xDoc.LoadXml(System.Text.Encoding.Default.GetString(Convert.FromBase64String(System.IO.File.ReadAllText(m_FileName))))
                End If
            Else
                xDoc = m_xDoc
            End If
            If Not xDoc.SelectSingleNode(XPath) Is Nothing Then
                ' If the node exists but lacks the attribute, Attributes(Key) is Nothing and
                ' reading .Value throws NullReferenceException.
                strRet = xDoc.SelectSingleNode(XPath).Attributes(Key).Value
            Else
                strRet = DefaultValue
            End If
            If m_xDoc Is Nothing Then
                xDoc = Nothing
            End If
            Return strRet
        End Function
        Public Function SetConfigValue(ByVal XPath As String, ByVal Key As String, ByVal Value As String) As Boolean
            Dim xDoc As XmlDocument
            If m_xDoc Is Nothing Then
                xDoc = New XmlDocument
                If Not Encrypted Then
                    xDoc.Load(m_FileName)
                Else
                    xDoc.LoadXml(System.Text.Encoding.Default.GetString(Convert.FromBase64String(System.IO.File.ReadAllText(m_FileName))))
                End If
            Else
                xDoc = m_xDoc
            End If
            If xDoc.SelectSingleNode(XPath) Is Nothing Then
                Return False
            Else
                Dim xNode As XmlNode = xDoc.SelectSingleNode(XPath)
                ' The attribute must already exist; CreateAttribute adds one.
                xNode.Attributes(Key).Value = Value
                xNode = Nothing
                ' Saves only for a file-backed instance; a string-backed edit stays in m_xDoc.
                If m_xDoc Is Nothing And m_FileName <> "" Then
                    If Not Encrypted Then
                        xDoc.Save(m_FileName)
                    Else
                        System.IO.File.WriteAllText(m_FileName, System.Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(xDoc.OuterXml)))
                    End If
                    xDoc = Nothing
                End If
                Return True
            End If
        End Function
        Public Function AppendNode(ByVal XPath As String, ByVal InnerXML As String) As Boolean
            Dim xDoc As XmlDocument
            If m_xDoc Is Nothing Then
                xDoc = New XmlDocument
                If Not Encrypted Then
                    xDoc.Load(m_FileName)
                Else
                    xDoc.LoadXml(System.Text.Encoding.Default.GetString(Convert.FromBase64String(System.IO.File.ReadAllText(m_FileName))))
                End If
            Else
                xDoc = m_xDoc
            End If
            If xDoc.SelectSingleNode(XPath) Is Nothing Then
                Return False
            Else
                Dim xNode As XmlNode = xDoc.SelectSingleNode(XPath)
                ' Setting InnerXml re-parses the node's whole content with the fragment appended,
                ' so "<a/>" plus "<b/>" becomes "<a/><b/>". A malformed fragment throws
                ' XmlException.
                xNode.InnerXml &= InnerXML
                If m_xDoc Is Nothing And m_FileName <> "" Then
                    If Not Encrypted Then
                        xDoc.Save(m_FileName)
                    Else
                        System.IO.File.WriteAllText(m_FileName, System.Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(xDoc.OuterXml)))
                    End If
                    xDoc = Nothing
                End If
                Return True
            End If
        End Function
        ''' <summary>
        ''' Section is the new element's name and Parent is an XPath for where it goes. Each call
        ''' adds another element, so repeating a call makes siblings with the same name.
        ''' </summary>
        Public Function CreateXPath(ByVal Section As String, ByVal Parent As String, Optional ByVal DefaultAttribute As String = "", Optional ByVal DefaultAttributeValue As String = "") As Boolean
            Dim xDoc As XmlDocument
            If m_xDoc Is Nothing Then
                xDoc = New XmlDocument
                If Not Encrypted Then
                    xDoc.Load(m_FileName)
                Else
                    xDoc.LoadXml(System.Text.Encoding.Default.GetString(Convert.FromBase64String(System.IO.File.ReadAllText(m_FileName))))
                End If
            Else
                xDoc = m_xDoc
            End If
            Dim xNode As XmlNode = xDoc.CreateNode(XmlNodeType.Element, Section, "")
            ' When Parent matches nothing, the element goes under the root element instead of
            ' failing.
            If xDoc.SelectSingleNode(Parent) Is Nothing Then
                xDoc.DocumentElement.AppendChild(xNode)
            Else
                xDoc.SelectSingleNode(Parent).AppendChild(xNode)
            End If
            If DefaultAttribute <> "" Then
                ' The attribute is set on the element appended above, under Parent or the root.
                xNode.Attributes.Append(xDoc.CreateAttribute(DefaultAttribute))
                xNode.Attributes(DefaultAttribute).Value = DefaultAttributeValue
            End If
            If m_xDoc Is Nothing And m_FileName <> "" Then
                If Not Encrypted Then
                    xDoc.Save(m_FileName)
                Else
                    System.IO.File.WriteAllText(m_FileName, System.Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(xDoc.OuterXml)))
                End If
                xDoc = Nothing
            End If
            Return True
        End Function
        Public Function CreateAttribute(ByVal XPath As String, ByVal Key As String, ByVal Value As String) As Boolean
            Dim xDoc As XmlDocument
            If m_xDoc Is Nothing Then
                xDoc = New XmlDocument
                If Not Encrypted Then
                    xDoc.Load(m_FileName)
                Else
                    xDoc.LoadXml(System.Text.Encoding.Default.GetString(Convert.FromBase64String(System.IO.File.ReadAllText(m_FileName))))
                End If
            Else
                xDoc = m_xDoc
            End If
            If xDoc.SelectSingleNode(XPath) Is Nothing Then
                Return False
            Else
                ' Appending an attribute whose name already exists replaces the old one, so this
                ' call both adds and updates.
                xDoc.SelectSingleNode(XPath).Attributes.Append(xDoc.CreateAttribute(Key))
                xDoc.SelectSingleNode(XPath).Attributes(Key).Value = Value
                If m_xDoc Is Nothing And m_FileName <> "" Then
                    If Not Encrypted Then
                        xDoc.Save(m_FileName)
                    Else
                        System.IO.File.WriteAllText(m_FileName, System.Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(xDoc.OuterXml)))
                    End If
                    xDoc = Nothing
                End If
                Return True
            End If
        End Function
        ''' <summary>
        ''' Only the first match is removed. The XPath must pick a child node such as an element; an
        ''' attribute has no ParentNode, so RemoveChild would be called on Nothing.
        ''' </summary>
        Public Function DeleteXPath(ByVal XPath As String) As Boolean
            Dim xDoc As XmlDocument
            If m_xDoc Is Nothing Then
                xDoc = New XmlDocument
                If Not Encrypted Then
                    xDoc.Load(m_FileName)
                Else
                    xDoc.LoadXml(System.Text.Encoding.Default.GetString(Convert.FromBase64String(System.IO.File.ReadAllText(m_FileName))))
                End If
            Else
                xDoc = m_xDoc
            End If
            If xDoc.SelectSingleNode(XPath) Is Nothing Then
                Return False
            Else
                xDoc.SelectSingleNode(XPath).ParentNode.RemoveChild(xDoc.SelectSingleNode(XPath))
                If m_xDoc Is Nothing And m_FileName <> "" Then
                    If Not Encrypted Then
                        xDoc.Save(m_FileName)
                    Else
                        System.IO.File.WriteAllText(m_FileName, System.Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(xDoc.OuterXml)))
                    End If
                    xDoc = Nothing
                End If
                Return True
            End If
        End Function
        ''' <summary>
        ''' Gives the file name for a file-backed instance and the XML text for a string-backed one.
        ''' </summary>
        Public Overrides Function ToString() As String
            If m_xDoc Is Nothing Then
                Return m_FileName
            Else
                Return m_xDoc.OuterXml
            End If
        End Function
        ''' <summary>
        ''' A text node's OuterXml escapes markup characters, so "a&lt;b&amp;c" becomes
        ''' "a&amp;lt;b&amp;amp;c". No instance is needed.
        ''' </summary>
        Public Shared Function MakeSafeXML(ByVal StrXML As String) As String
            Dim xDoc As New XmlDocument
            Dim xNode As XmlText = xDoc.CreateTextNode(StrXML)
            Dim strRet As String = xNode.OuterXml
            xNode = Nothing
            xDoc = Nothing
            Return strRet
        End Function
        ''' <summary>
        ''' Overwrites m_FileName with a declaration and one empty root element named Root, ignoring
        ''' m_xDoc. Run this before other methods on a new file, because they all need an existing
        ''' document to load.
        ''' </summary>
        Public Function Create(ByVal Root As String) As Boolean
            Dim xDoc As New XmlDocument
            xDoc.AppendChild(xDoc.CreateXmlDeclaration("1.0", "utf-8", ""))
            xDoc.AppendChild(xDoc.CreateNode(XmlNodeType.Element, "", Root, ""))
            If Not Encrypted Then
                xDoc.Save(m_FileName)
            Else
                System.IO.File.WriteAllText(m_FileName, System.Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(xDoc.OuterXml)))
            End If
            Return True
        End Function
#End Region
#Region " IDisposable Support "
        ''' <summary>
        ''' Dispose only sets this flag; the class holds nothing to release.
        ''' </summary>
        Private disposedValue As Boolean = False        ' To detect redundant calls
        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing Then
                End If
            End If
            Me.disposedValue = True
        End Sub
        ' This code added by Visual Basic to correctly implement the disposable pattern.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
#End Region
    End Class
End Namespace
