' Represents one maintenance record for a concept, carrying the concept's ID, an issue date, a
' success flag and a tracking number on top of the inherited name and description. The persistence
' mapping is built once per class from the base mapping plus this table's columns, then reused by
' every instance. DumpObject adds nothing beyond the base output.
Imports System.Data.SqlClient
Imports System.Xml.XPath
Imports TorreTo.Data

''' <summary>
''' Maintenance record for a concept, stored in MELVAVEL.Concepts.Maintenance and linked to its
''' concept through ConceptId.
''' </summary>
Public Class ConceptMaintenance
    Inherits NamedTimestampedObject

#Region "Fields"
    ''' <summary>
    ''' Plain backing fields with no validation; a parameterless instance keeps Guid.Empty, Date's
    ''' default value, False and 0 until they are set.
    ''' </summary>
    Private m_ConceptId As Guid
    Private m_DateIssued As Date
    Private m_Success As Boolean
    Private m_TestTrackNumber As Integer
#End Region

#Region "Properties"

    Public Property ConceptId() As Guid
        Get
            Return m_ConceptId
        End Get
        Set(ByVal value As Guid)
            m_ConceptId = value
        End Set
    End Property

    Public Property DateIssued() As Date
        Get
            Return m_DateIssued
        End Get
        Set(ByVal value As Date)
            m_DateIssued = value
        End Set
    End Property

    Public Property Success() As Boolean
        Get
            Return m_Success
        End Get
        Set(ByVal value As Boolean)
            m_Success = value
        End Set
    End Property
    Public Property TestTrackNumber() As Integer
        Get
            Return m_TestTrackNumber
        End Get
        Set(ByVal value As Integer)
            m_TestTrackNumber = value
        End Set
    End Property
#End Region

#Region "Constructor(s)"
    Public Sub New()
        ' default parameterless constructor
    End Sub

    ''' <summary>
    ''' Name goes to the base constructor; Description and ConceptId are then assigned through their
    ''' properties.
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal Description As String, ByVal ConceptId As Guid)
        MyBase.New(Name)
        Me.Description = Description
        Me.ConceptId = ConceptId
    End Sub
#End Region

#Region "QueryBuilder"
    ''' <summary>
    ''' Shared across all ConceptMaintenance instances, so the mapping is created on first access
    ''' and reused afterwards.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder
    Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = Me.CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property
    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        ' Starting from the base builder keeps the inherited columns; this table name and its own
        ' columns are then added.
        Dim result As New QueryBuilder(MyBase.BaseQueryBuilder)
        With result
            .Table = "MELVAVEL.Concepts.Maintenance"
            ' Each row pairs a table column with a property name; MaintenanceDescription feeds the
            ' inherited Description property. Only the ID row carries the primary-key, insert and
            ' unique flags.
            .Schema.Rows.Add("ConceptMaintenanceId", "ID", ColumnFlags.PrimaryKey + ColumnFlags.Insert + ColumnFlags.Unique)
            .Schema.Rows.Add("TestTrackNumber", "TestTrackNumber")
            .Schema.Rows.Add("MaintenanceDescription", "Description")
            .Schema.Rows.Add("DateIssued", "DateIssued")
            .Schema.Rows.Add("Success", "Success")
            .Schema.Rows.Add("ConceptId", "ConceptId")
        End With
        Return result
    End Function

#End Region
#Region "Overriden DumpObject Method"

    ''' <summary>
    ''' Build a string that displays fields and property values for this object.
    ''' </summary>
    ''' <param name="Indent">Optional number of characters to indent the string.</param>
    ''' <returns>A display string.</returns>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim builder As New System.Text.StringBuilder
        Dim IndentString As String = String.Empty
        If (Indent > 0) Then IndentString = IndentString.PadLeft(Indent)
        ' The output is exactly the base dump at the same indent.
        builder.Append(MyBase.DumpObject(Indent))
        Return builder.ToString
    End Function

#End Region

End Class
