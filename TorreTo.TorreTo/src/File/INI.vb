' Keeps an INI file in memory as a table of section names, each mapped to a table of key/value
' strings. The constructor loads the file through Text and ParseINI when it exists. Read and Write
' then work only on memory, and nothing reaches disk until Save rewrites the whole file. Write and
' Save lock on the section table, but Read does not.
Namespace File
    Public Class INI
        Implements IDisposable
        Dim m_Text As Text
        Dim m_FileName As String = ""
        ''' <summary>
        ''' Maps each section name to a Hashtable of key to value. Lookups are case-sensitive, so
        ''' "Main" and "main" are distinct sections.
        ''' </summary>
        Dim m_Sections As Hashtable
#Region "Methods"
        Public Sub New(ByVal FileName As String)
            SyncLock Me
                m_FileName = FileName
                m_Text = New Text(FileName)
                ' A missing file is not created here; it first appears when Save is called.
                If System.IO.File.Exists(FileName) Then
                    'Established file exists
                    Me.ParseINI(m_Text.Read)
                Else
                    'Doesnt exist, create it
                    m_Sections = New Hashtable
                End If
            End SyncLock

        End Sub
        Private Sub ParseINI(ByVal txtFile As String)
            m_Sections = New Hashtable
            Dim cSection As String
            ' Only CRLF separates lines, so text with bare LF endings is read as one line.
            Dim lLines() As String = Split(txtFile, vbCrLf)
            cSection = ""
            For Each cNextLine As String In lLines
                If cNextLine.Length > 0 Then
                    ' The first character decides the kind of line: '[' is a header, ';' a comment
                    ' and anything else key=value, so an indented header is read as a key/value
                    ' line.
                    Select Case cNextLine.Substring(0, 1)
                        Case "["
                            ' Every bracket in the line is removed, so "[ Main ]" gives "Main". A
                            ' repeated header reopens the existing section instead of replacing
                            ' it.
                            cSection = cNextLine.Replace("[", "").Replace("]", "").Trim
                            If m_Sections.Contains(cSection) = False Then
                                m_Sections.Add(cSection, New Hashtable)
                            End If
                        Case ";"
                            'Comment Line, ignore it
                        Case Else
                            ' Splits at the first '=' only, so "url=a=b" gives key "url" and value
                            ' "a=b". Nothing is trimmed, so "k = v" stores key "k " and value "
                            ' v", and lines without '=' are dropped.
                            Dim cString() As String = Split(cNextLine, "=", 2)
                            If cString.Length = 2 Then
                                ' key=value
                                If m_Sections.Contains(cSection) Then
                                    ' Pairs before the first header fall under the "" section,
                                    ' which exists only after a "[]" header, so otherwise they are
                                    ' dropped. A later duplicate key overwrites the earlier value.
                                    Dim hSection As Hashtable
                                    hSection = m_Sections.Item(cSection)
                                    If hSection.Contains(cString(0)) Then
                                        hSection.Item(cString(0)) = cString(1)
                                    Else
                                        hSection.Add(cString(0), cString(1))
                                    End If
                                    m_Sections.Item(cSection) = hSection
                                    hSection = Nothing
                                End If
                            End If
                            cString = Nothing
                    End Select
                End If
            Next
            lLines = Nothing
            cSection = Nothing
        End Sub
        Public Function Read(ByVal Section As String, ByVal Key As String, Optional ByVal DefaultValue As String = "") As String
            Dim hSection As Hashtable
            ' Hashtable returns Nothing for a missing section, so unknown sections and unknown
            ' keys both yield DefaultValue.
            hSection = m_Sections.Item(Section)
            If hSection Is Nothing OrElse Not hSection.Contains(Key) Then Return DefaultValue
            Return hSection.Item(Key)
        End Function
        Public Function Write(ByVal Section As String, ByVal Key As String, ByVal Value As String) As Boolean
            SyncLock m_Sections
                ' Key plus value is capped at 254 characters, so a 4-character key keeps the first
                ' 250 characters of a 300-character value. Key.Length must not exceed 254, or
                ' Substring gets a negative length.
                If (Value.Length + Key.Length) > 254 Then
                    Value = Value.Substring(0, (254 - Key.Length))
                End If
                ' Sections and keys are created on demand, and the change stays in memory until
                ' Save.
                If Not m_Sections.Contains(Section) Then
                    'Add Whole New Section and Key
                    m_Sections.Add(Section, New Hashtable)
                    DirectCast(m_Sections.Item(Section), Hashtable).Add(Key, Value)
                Else
                    If Not DirectCast(m_Sections.Item(Section), Hashtable).Contains(Key) Then
                        'Update existing section, add key
                        DirectCast(m_Sections.Item(Section), Hashtable).Add(Key, Value)
                    Else
                        'Update existing section and existing key
                        DirectCast(m_Sections.Item(Section), Hashtable).Item(Key) = Value
                    End If
                End If
            End SyncLock
            Return True
        End Function
        Public Function Save() As Boolean
            SyncLock m_Sections
                Dim bRet As Boolean = False
                Try
                    ' The header write replaces the file's contents and every later write appends.
                    ' If the header write fails, nothing else is written and Save returns False.
                    If m_Text.Write(";INI File Generated By TorreTo Application Framework" & vbCrLf, False) = True Then
                        ' Hashtable order is unrelated to file order, so sections and keys may be
                        ' saved in a different order. Comments from the loaded file are replaced
                        ' by generated ";Name Section" lines.
                        For Each Sect As String In m_Sections.Keys
                            m_Text.Write(";" & Sect & " Section" & vbCrLf, True)
                            m_Text.Write("[" & Sect & "]" & vbCrLf, True)

                            For Each Key As String In DirectCast(m_Sections.Item(Sect), Hashtable).Keys
                                m_Text.Write(Key & "=" & CStr(DirectCast(m_Sections.Item(Sect), Hashtable).Item(Key)) & vbCrLf, True)
                            Next
                            m_Text.Write(vbCrLf, True)
                        Next Sect
                        bRet = True
                    Else
                        bRet = False
                    End If
                Catch ex As Exception
                    Throw ex
                Finally

                End Try
                Return bRet
            End SyncLock
        End Function
#End Region
#Region " IDisposable Support "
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
