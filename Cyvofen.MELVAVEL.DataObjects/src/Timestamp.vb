' Records who created and last modified something, and when. The names start empty and the dates
' start at DateTime.MinValue until a setter or the four-argument constructor fills them.
' DumpObject writes the four values as labelled lines, indented by the caller's amount.
Imports System.Text

''' <summary>
''' Timestamp fields
''' </summary>
Public Class Timestamp

    Private m_CreatedBy As String = String.Empty
    ''' <summary>
    ''' DateTime.MinValue stands for a date never set. A dump of a fresh instance prints that
    ''' minimum date rather than a blank.
    ''' </summary>
    Private m_CreatedDate As DateTime = DateTime.MinValue
    Private m_ModifiedBy As String = String.Empty
    Private m_ModifiedDate As DateTime = DateTime.MinValue

    Public Property CreatedBy() As String
        Get
            Return m_CreatedBy
        End Get
        Set(ByVal Value As String)
            m_CreatedBy = Value
        End Set
    End Property

    Public Property CreatedDate() As DateTime
        Get
            Return m_CreatedDate
        End Get
        Set(ByVal Value As DateTime)
            m_CreatedDate = Value
        End Set
    End Property

    Public Property ModifiedBy() As String
        Get
            Return m_ModifiedBy
        End Get
        Set(ByVal Value As String)
            m_ModifiedBy = Value
        End Set
    End Property

    Public Property ModifiedDate() As DateTime
        Get
            Return m_ModifiedDate
        End Get
        Set(ByVal Value As DateTime)
            m_ModifiedDate = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Stores the four arguments as given, with no check on date order or empty names.
    ''' </summary>
    Public Sub New(ByVal ObjectCreatedBy As String, ByVal ObjectCreatedDate As DateTime, ByVal ObjectModifiedBy As String, ByVal ObjectModifiedDate As DateTime)
        MyBase.New()

        m_CreatedBy = ObjectCreatedBy
        m_CreatedDate = ObjectCreatedDate
        m_ModifiedBy = ObjectModifiedBy
        m_ModifiedDate = ObjectModifiedDate

    End Sub

    Public Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim sb As New StringBuilder
        Dim Prefix As String = String.Empty

        ' Indent 4 gives a four-space prefix on every line. Zero or a negative value gives none.
        If Indent > 0 Then
            Prefix = Prefix.PadLeft(Indent)
        End If

        sb.AppendLine(Prefix & "Created by: " & Me.CreatedBy)
        ' DateTime.ToString formats with the current culture, so the dumped dates differ between
        ' machines.
        sb.AppendLine(Prefix & "Created: " & Me.CreatedDate.ToString)
        sb.AppendLine(Prefix & "Modified by: " & Me.ModifiedBy)
        sb.AppendLine(Prefix & "Modified: " & Me.ModifiedDate.ToString)

        Return sb.ToString
    End Function

End Class
