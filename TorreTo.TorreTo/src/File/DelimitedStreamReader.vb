' Reads a text file one line at a time and splits each line on a single separator character into
' columns. The constructor opens the file for reading only. Each ReadLine call replaces LineText
' and Columns with the next line. When nothing is left, ReadLine sets EOF and returns False
' instead. Dispose closes both the reader and the file stream once reading is done.
Option Strict On
Option Explicit On

Namespace File
    Public Class DelimitedStreamReader


        Private m_Reader As System.IO.StreamReader

        Private m_FileStream As System.IO.FileStream
        Private m_strLine As String
        Private m_strColumns() As String

        Private m_charSeperator As Char
        Private m_blnEOF As Boolean


        Public Sub New(ByVal strFile As String, _
                       ByVal tokenSeperator As Char)

            m_FileStream = New System.IO.FileStream(strFile, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            m_Reader = New System.IO.StreamReader(m_FileStream)
            m_charSeperator = tokenSeperator
            m_blnEOF = False

        End Sub

        Public ReadOnly Property LineText() As String
            Get
                Return m_strLine
            End Get
        End Property

        Public ReadOnly Property Columns() As String()
            Get
                Return m_strColumns
            End Get

        End Property

        Public Property Seperator() As Char
            Get
                Return m_charSeperator
            End Get
            Set(ByVal Value As Char)
                m_charSeperator = Value
            End Set
        End Property

        Public ReadOnly Property EOF() As Boolean
            Get
                Return m_blnEOF
            End Get
        End Property

        Public Function ReadLine() As Boolean
            ' Peek gives -1 only when no character is left, so EOF is set by the call after the
            ' last line, not by the call that reads it.
            If m_Reader.Peek > -1 Then
                m_strLine = m_Reader.ReadLine
                ' Seperator is read on every call, so changing it affects the following lines
                ' only. For example, "a,b,,c" split on ',' gives four columns, the third one
                ' empty.
                m_strColumns = m_strLine.Split(Seperator)
                Return True
            Else
                m_blnEOF = True
                Return False
            End If
        End Function


        ''' <summary>
        ''' Each field is set to Nothing after it is closed, so a second Dispose call does nothing.
        ''' </summary>
        Public Sub Dispose()


            If Not m_Reader Is Nothing Then
                m_Reader.Close()
                m_Reader = Nothing
            End If

            If Not m_FileStream Is Nothing Then
                m_FileStream.Close()
                m_FileStream = Nothing

            End If
        End Sub
    End Class
End Namespace
