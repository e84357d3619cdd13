' Stores one price change reason row: its key, a concept id and the reason text. Save asks
' GetSaveQuery for a single update-or-insert statement and its parameters, then runs them through
' Connection.ExecuteTransaction. On failure it writes the parameters and the SQL to debug output.
' The base DataObject uses the shared QueryBuilder from BaseQueryBuilder, which maps this class's
' properties to the table's columns.
Imports TorreTo.Data
Imports System.Text
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class ItemPriceChangeReason
    Inherits DataObject

#Region " - Public Constructors - "

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Used as the row key by both the UPDATE's WHERE and the INSERT. Nothing in this class assigns
    ''' it, so the caller sets it before Save.
    ''' </summary>
    Private _ReasonId As Guid = Guid.Empty
    Public Property ReasonId() As Guid
        Get
            Return _ReasonId
        End Get
        Set(ByVal value As Guid)
            _ReasonId = value
        End Set
    End Property
    Private _ConceptId As Guid = Guid.Empty
    Public Property ConceptId() As Guid
        Get
            Return _ConceptId
        End Get
        Set(ByVal value As Guid)
            _ConceptId = value
        End Set
    End Property
    Private _Reason As String = String.Empty
    Public Property Reason() As String
        Get
            Return _Reason
        End Get
        Set(ByVal value As String)
            _Reason = value
        End Set
    End Property

#End Region

    Public Sub GetSaveQuery(ByVal queryParams As List(Of SqlClient.SqlParameter), ByVal queryList As List(Of String))
        Dim sSQL As New StringBuilder

        queryParams.Add(New SqlParameter("@ReasonId", ReasonId))
        queryParams.Add(New SqlParameter("@ConceptId", ConceptId))
        queryParams.Add(New SqlParameter("@Reason", Reason))

        ' The UPDATE runs first and changes only Reason. When it matches no row, @@ROWCOUNT is 0
        ' and the INSERT writes all three columns. For an existing id, one row is updated and the
        ' insert is skipped. ConceptId is therefore only written when the row is created.
        sSQL.AppendLine("UPDATE")
        sSQL.AppendLine("[MELVAVEL.Item.Price.ChangeReason]")
        sSQL.AppendLine("SET")
        sSQL.AppendLine("[Reason]=@Reason")
        sSQL.AppendLine("WHERE")
        sSQL.AppendLine("[ItemPriceChangeReasonId]=@ReasonId")
        sSQL.AppendLine("IF @@ROWCOUNT=0")
        sSQL.AppendLine("INSERT")
        sSQL.AppendLine("INTO")
        sSQL.AppendLine("[MELVAVEL.Item.Price.ChangeReason]")
        sSQL.AppendLine("(")
        sSQL.AppendLine("[ItemPriceChangeReasonId],")
        sSQL.AppendLine("[ConceptId],")
        sSQL.AppendLine("[Reason]")
        sSQL.AppendLine(")")
        sSQL.AppendLine("VALUES")
        sSQL.AppendLine("(")
        sSQL.AppendLine("@ReasonId,")
        sSQL.AppendLine("@ConceptId,")
        sSQL.AppendLine("@Reason")
        sSQL.AppendLine(")")
        queryList.Add(sSQL.ToString)
    End Sub

    Public Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
        Dim queryList As New List(Of String)
        Dim queryParams As New List(Of SqlParameter)

        ' Builds exactly one statement, so queryList holds a single entry afterwards.
        GetSaveQuery(queryParams, queryList)

        'Save to DB
        Dim success As Boolean = Connection.ExecuteTransaction(queryList, queryParams.ToArray)

        ' Prints each parameter as a DECLARE so the failing statement can be rerun by hand.
        If success = False Then ' sql error. write query to debug.
            Debug.WriteLine("***************************************************************************")
            For Each p As SqlParameter In queryParams
                ' Only Int parameters print unquoted. The Guid and String values here take the
                ' quoted branch, for example DECLARE @Reason NVarChar = 'text'.
                If p.SqlDbType = SqlDbType.Int Then
                    Debug.WriteLine(String.Format("DECLARE {0} {1} = {2}", p.ParameterName, p.SqlDbType, p.Value))
                Else
                    Debug.WriteLine(String.Format("DECLARE {0} {1} = '{2}'", p.ParameterName, p.SqlDbType, p.Value))
                End If
            Next
            ' Index 0 is the only statement GetSaveQuery added.
            Debug.Write(queryList(0).ToString)
            Debug.WriteLine("***************************************************************************")
        End If
        Return success
    End Function

    ''' <summary>
    ''' Shared by every instance and built on the first read of BaseQueryBuilder, then reused.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing
    Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property

    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        Dim NewBuilder As QueryBuilder

        ' Starts from the base class builder, then adds this table's column map.
        NewBuilder = New QueryBuilder(MyBase.BaseQueryBuilder)

        With NewBuilder
            .Table = "MELVAVEL.Item.Price.ChangeReason"
            ' Each schema row pairs a table column with the property it fills.
            ' ItemPriceChangeReasonId feeds ReasonId and is flagged as the key.
            .Schema.Rows.Add("ItemPriceChangeReasonId", "ReasonId", ColumnFlags.PrimaryKey Or ColumnFlags.AutoIncrement)
            .Schema.Rows.Add("ConceptId", "ConceptId")
            .Schema.Rows.Add("Reason", "Reason")

        End With

        Return NewBuilder
    End Function

End Class
