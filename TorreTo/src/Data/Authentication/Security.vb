Imports System.Data.SqlClient

Namespace Data.Authentication

    ''' <summary>
    ''' The signed-in user and the database connection that the data objects use.
    ''' </summary>
    Public NotInheritable Class Security

        Private Shared m_Connection As New Connectivity.Connection()
        Private Shared m_CurrentUser As User
        Private Shared m_Users As NamedObjectList(Of User)

        Private Sub New()
        End Sub

        Public Shared Property Connection() As Connectivity.Connection
            Get
                Return m_Connection
            End Get
            Set(ByVal value As Connectivity.Connection)
                m_Connection = value
                m_Users = Nothing
            End Set
        End Property

        Public Shared Property CurrentUser() As User
            Get
                Return m_CurrentUser
            End Get
            Set(ByVal value As User)
                m_CurrentUser = value
            End Set
        End Property

        ''' <summary>
        ''' All user accounts, loaded on first use.
        ''' </summary>
        Public Shared ReadOnly Property Users() As NamedObjectList(Of User)
            Get
                If m_Users Is Nothing Then
                    Dim list As New NamedObjectList(Of User)
                    Dim qb As QueryBuilder = New User().QueryBuilder
                    qb.AppendOrderBy("UserName")
                    Using dt As DataTable = m_Connection.ExecuteDataTable(qb.GetSelectQuery())
                        For Each r As DataRow In dt.Rows
                            Dim u As New User()
                            u.Fill(r)
                            list.Add(u)
                        Next
                    End Using
                    m_Users = list
                End If
                Return m_Users
            End Get
        End Property

        ''' <summary>
        ''' Signs in with the account's name and password. CurrentUser becomes that account
        ''' (ValidUser tells whether the password was right) or, for an unknown name, an
        ''' account that is not valid. True only for the right password of an enabled account.
        ''' </summary>
        Public Shared Function Login(ByVal UserName As String, ByVal Password As String) As Boolean
            Dim u As New User(UserName)
            Dim qb As QueryBuilder = u.QueryBuilder
            qb.AppendWhere(qb.GetQualifiedColumn("UserName") & " = @UserName")
            Using dt As DataTable = m_Connection.ExecuteDataTable(qb.GetSelectQuery(), New SqlParameter("@UserName", If(UserName, String.Empty)))
                If dt.Rows.Count > 0 Then
                    u.Fill(dt.Rows(0))
                    u.CheckPassword(Password)
                End If
            End Using
            m_CurrentUser = u
            Return u.ValidUser AndAlso Not u.Disabled
        End Function

        ''' <summary>
        ''' Adds the right to [Security.Rights] under its name, or updates its title and
        ''' description.
        ''' </summary>
        Public Shared Sub RegisterRight(ByVal Name As String, ByVal Title As String, ByVal Description As String)
            m_Connection.ExecuteTransaction(New String() { _
                "UPDATE [Security.Rights] SET RightTitle = @RightTitle, RightDescription = @RightDescription WHERE RightName = @RightName " & _
                "IF @@ROWCOUNT=0 INSERT INTO [Security.Rights] (RightId, RightName, RightTitle, RightDescription) VALUES (@RightId, @RightName, @RightTitle, @RightDescription)"}, _
                New SqlParameter("@RightId", Guid.NewGuid()), New SqlParameter("@RightName", Name), _
                New SqlParameter("@RightTitle", If(Title, String.Empty)), New SqlParameter("@RightDescription", If(Description, String.Empty)))
        End Sub

    End Class

End Namespace
