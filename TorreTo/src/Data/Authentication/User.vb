Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Text

Namespace Data.Authentication

    ''' <summary>
    ''' A user account of [Security.Users.Accounts], with its rights (through its roles or
    ''' given directly) and its settings.
    ''' </summary>
    Public Class User
        Inherits NamedObject

        ''' <summary>
        ''' Shared by every User instance; it is built on first use by BaseQueryBuilder and reused
        ''' afterwards.
        ''' </summary>
        Private Shared m_QueryBuilder As QueryBuilder
        Private m_Disabled As Boolean
        Private m_PasswordHash As String = String.Empty
        Private m_ValidUser As Boolean
        Private m_Rights As HashSet(Of String)
        Private m_IsGlobalAdmin As Boolean
        Private m_Settings As Dictionary(Of String, String)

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
                ' Built once and kept in the shared field. It extends the base builder with the
                ' accounts table and pairs four columns with member names, with UserId as the
                ' primary key.
                If m_QueryBuilder Is Nothing Then
                    Dim qb As New QueryBuilder(MyBase.BaseQueryBuilder)
                    qb.Table = "Security.Users.Accounts"
                    qb.Schema.Rows.Add("UserId", "ID", ColumnFlags.PrimaryKey)
                    qb.Schema.Rows.Add("UserName", "Name")
                    qb.Schema.Rows.Add("UserPassword", "PasswordHash")
                    qb.Schema.Rows.Add("UserDisabled", "Disabled")
                    m_QueryBuilder = qb
                End If
                Return m_QueryBuilder
            End Get
        End Property

        Public Property Disabled() As Boolean
            Get
                Return m_Disabled
            End Get
            Set(ByVal value As Boolean)
                m_Disabled = value
            End Set
        End Property

        ''' <summary>
        ''' The stored hash of the password (see HashPassword).
        ''' </summary>
        Friend Property PasswordHash() As String
            Get
                Return m_PasswordHash
            End Get
            Set(ByVal value As String)
                ' Nothing is stored as an empty string, so CheckPassword always compares against a
                ' string.
                m_PasswordHash = If(value, String.Empty)
            End Set
        End Property

        ''' <summary>
        ''' Sets a new password; it is stored on the next Save. A new user gets its ID here.
        ''' </summary>
        Public WriteOnly Property Password() As String
            Set(ByVal value As String)
                ' The hash includes the ID, so the user needs an ID before hashing. An existing
                ' user keeps its ID; if the ID changed later, the stored hash would no longer
                ' match.
                If ID = Guid.Empty Then ID = Guid.NewGuid()
                m_PasswordHash = HashPassword(ID, value)
            End Set
        End Property

        ''' <summary>
        ''' True once the user signed in with the right password.
        ''' </summary>
        Public ReadOnly Property ValidUser() As Boolean
            Get
                Return m_ValidUser
            End Get
        End Property

        ''' <summary>
        ''' True when one of the user's roles is a global-admin role; such a user has every right.
        ''' </summary>
        Public ReadOnly Property IsGlobalAdmin() As Boolean
            Get
                ' The first read loads the user's rights from the database.
                LoadRights()
                Return m_IsGlobalAdmin
            End Get
        End Property

        Public Function HasRight(ByVal RightName As String) As Boolean
            LoadRights()
            ' A global admin passes for any name, even one never registered. Right names are
            ' compared ignoring case.
            Return m_IsGlobalAdmin OrElse m_Rights.Contains(RightName)
        End Function

        ''' <summary>
        ''' The user's named settings from [Security.Users.Settings]; SaveUserSettings stores them.
        ''' </summary>
        Public ReadOnly Property Settings() As Dictionary(Of String, String)
            Get
                If m_Settings Is Nothing Then
                    ' Setting names are compared ignoring case. An account without an ID gets an
                    ' empty dictionary and no query is run. NULL values are read as empty strings,
                    ' and the loaded dictionary is cached on this object.
                    m_Settings = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    If ID <> Guid.Empty Then
                        Using dt As DataTable = Connection.ExecuteDataTable("SELECT SettingName, SettingValue FROM [Security.Users.Settings] WHERE UserId = @UserId", New SqlParameter("@UserId", ID))
                            For Each r As DataRow In dt.Rows
                                m_Settings(CStr(r("SettingName"))) = If(r.IsNull("SettingValue"), String.Empty, CStr(r("SettingValue")))
                            Next
                        End Using
                    End If
                End If
                Return m_Settings
            End Get
        End Property

        Public Sub SaveUserSettings()
            ' If Settings was never read, nothing is written, so saving does not erase settings
            ' that were never loaded.
            If m_Settings Is Nothing Then Return
            Dim queries As New List(Of String)
            Dim parameters As New List(Of System.Data.Common.DbParameter)
            ' All settings are rewritten in one transaction: the user's rows are deleted, then one
            ' INSERT runs per entry with numbered parameters. Two entries, for example, use
            ' @Name0/@Value0 and @Name1/@Value1, and all of them share @UserId.
            queries.Add("DELETE FROM [Security.Users.Settings] WHERE UserId = @UserId")
            parameters.Add(New SqlParameter("@UserId", ID))
            Dim i As Integer = 0
            For Each pair As KeyValuePair(Of String, String) In m_Settings
                queries.Add(String.Format("INSERT INTO [Security.Users.Settings] (UserId, SettingName, SettingValue) VALUES (@UserId, @Name{0}, @Value{0})", i))
                parameters.Add(New SqlParameter("@Name" & i, pair.Key))
                parameters.Add(New SqlParameter("@Value" & i, If(pair.Value, String.Empty)))
                i += 1
            Next
            Connection.ExecuteTransaction(queries, parameters.ToArray())
        End Sub

        Public Overrides Sub SaveAssociatedObjects()
            ' Settings are saved after the base class has saved its associated objects.
            MyBase.SaveAssociatedObjects()
            SaveUserSettings()
        End Sub

        ''' <summary>
        ''' Checks the password against the stored hash; ValidUser tells the result.
        ''' </summary>
        Friend Function CheckPassword(ByVal Password As String) As Boolean
            ' The ID must already be filled, as Login does before calling this, because the hash
            ' depends on it. The hex strings are compared ignoring case, so a stored upper-case
            ' hash also matches.
            m_ValidUser = String.Equals(HashPassword(ID, Password), m_PasswordHash, StringComparison.OrdinalIgnoreCase)
            Return m_ValidUser
        End Function

        ''' <summary>
        ''' Lower-case hex SHA-256 of the UTF-8 bytes of the user ID (lower-case, with dashes)
        ''' followed by the password.
        ''' </summary>
        Public Shared Function HashPassword(ByVal UserID As Guid, ByVal Password As String) As String
            Using sha As SHA256 = SHA256.Create()
                ' In "D" format the ID is 36 characters, 32 hex digits with four dashes. A Nothing
                ' password hashes as empty, and the result is always 64 hex characters.
                Dim hash As Byte() = sha.ComputeHash(Encoding.UTF8.GetBytes(UserID.ToString("D").ToLowerInvariant() & If(Password, String.Empty)))
                Return String.Concat(hash.Select(Function(b) b.ToString("x2")))
            End Using
        End Function

        Private Sub LoadRights()
            ' Rights are loaded once per object, so later changes to roles or rights in the
            ' database are not seen by this instance.
            If m_Rights IsNot Nothing Then Return
            m_Rights = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            ' A user without an ID has no rights and is not a global admin.
            If ID = Guid.Empty Then Return
            Dim p As New SqlParameter("@UserId", ID)
            ' UNION merges the rights from the user's roles with the rights given to the user
            ' directly and drops duplicates.
            Using dt As DataTable = Connection.ExecuteDataTable( _
                "SELECT r.RightName FROM [Security.Rights] r INNER JOIN [Security.Roles.Rights] rr ON rr.RightId = r.RightId " & _
                "INNER JOIN [Security.Users.Roles] ur ON ur.RoleId = rr.RoleId WHERE ur.UserId = @UserId " & _
                "UNION SELECT r.RightName FROM [Security.Rights] r INNER JOIN [Security.Users.Rights] u ON u.RightId = r.RightId WHERE u.UserId = @UserId", p)
                For Each r As DataRow In dt.Rows
                    m_Rights.Add(CStr(r("RightName")))
                Next
            End Using
            ' Counts the user's roles flagged RoleIsGlobalAdmin; any count above zero makes the
            ' user a global admin.
            m_IsGlobalAdmin = CInt(Connection.ExecuteScalar( _
                "SELECT COUNT(*) FROM [Security.Users.Roles] ur INNER JOIN [Security.Roles] ro ON ro.RoleId = ur.RoleId " & _
                "WHERE ur.UserId = @UserId AND ro.RoleIsGlobalAdmin = 1", New SqlParameter("@UserId", ID))) > 0
        End Sub

    End Class

End Namespace
