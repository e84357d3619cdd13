Imports System.Data.Common
Imports System.Data.SqlClient

Namespace Data.Authentication

    ''' <summary>
    ''' A security role of [Security.Roles] with the names of its rights ([Security.Roles.Rights]).
    ''' A global-admin role gives every right.
    ''' </summary>
    Public Class Role
        Inherits NamedObject

        Private Shared m_QueryBuilder As QueryBuilder
        Private m_Description As String = String.Empty
        Private m_IsGlobalAdmin As Boolean
        Private m_Rights As List(Of String)

        Public Sub New()
        End Sub

        Public Sub New(ByVal ID As Guid)
            MyBase.New(ID)
        End Sub

        Public Sub New(ByVal Name As String)
            MyBase.New(Name)
        End Sub

        Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
            Get
                If m_QueryBuilder Is Nothing Then
                    Dim qb As New QueryBuilder(MyBase.BaseQueryBuilder)
                    qb.Table = "Security.Roles"
                    qb.Schema.Rows.Add("RoleId", "ID", ColumnFlags.PrimaryKey)
                    qb.Schema.Rows.Add("RoleName", "Name")
                    qb.Schema.Rows.Add("RoleDescription", "Description")
                    qb.Schema.Rows.Add("RoleIsGlobalAdmin", "IsGlobalAdmin")
                    m_QueryBuilder = qb
                End If
                Return m_QueryBuilder
            End Get
        End Property

        Public Property Description() As String
            Get
                Return m_Description
            End Get
            Set(ByVal value As String)
                m_Description = If(value, String.Empty)
            End Set
        End Property

        Public Property IsGlobalAdmin() As Boolean
            Get
                Return m_IsGlobalAdmin
            End Get
            Set(ByVal value As Boolean)
                m_IsGlobalAdmin = value
            End Set
        End Property

        ''' <summary>
        ''' The names of the role's rights, loaded on first use; Save stores the list.
        ''' </summary>
        Public ReadOnly Property Rights() As List(Of String)
            Get
                If m_Rights Is Nothing Then
                    m_Rights = New List(Of String)
                    If ID <> Guid.Empty Then
                        Using dt As DataTable = Connection.ExecuteDataTable("SELECT r.RightName FROM [Security.Rights] r INNER JOIN [Security.Roles.Rights] rr ON rr.RightId = r.RightId WHERE rr.RoleId = @RoleId", New SqlParameter("@RoleId", ID))
                            For Each r As DataRow In dt.Rows
                                m_Rights.Add(CStr(r("RightName")))
                            Next
                        End Using
                    End If
                End If
                Return m_Rights
            End Get
        End Property

        Public Overrides Sub SaveAssociatedObjects()
            MyBase.SaveAssociatedObjects()
            If m_Rights Is Nothing Then Return
            Dim queries As New List(Of String) From {"DELETE FROM [Security.Roles.Rights] WHERE RoleId = @RoleId"}
            Dim parameters As New List(Of DbParameter) From {New SqlParameter("@RoleId", ID)}
            For i As Integer = 0 To m_Rights.Count - 1
                queries.Add("INSERT INTO [Security.Roles.Rights] (RoleId, RightId) SELECT @RoleId, RightId FROM [Security.Rights] WHERE RightName = @Right" & i)
                parameters.Add(New SqlParameter("@Right" & i, m_Rights(i)))
            Next
            Connection.ExecuteTransaction(queries, parameters.ToArray())
        End Sub

        ''' <summary>
        ''' The role's right and member links go before the role row.
        ''' </summary>
        Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
            Dim qi As New QueryInfo
            qi.Queries.Add("DELETE FROM [Security.Roles.Rights] WHERE RoleId = @RoleId" & ParameterSuffix)
            qi.Queries.Add("DELETE FROM [Security.Users.Roles] WHERE RoleId = @RoleId" & ParameterSuffix)
            qi.Append(MyBase.GetDeleteQueryInfo(ParameterSuffix))
            Return qi
        End Function

    End Class

End Namespace
