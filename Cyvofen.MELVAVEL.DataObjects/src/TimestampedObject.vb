' Adds created and modified stamps to a data object and maps them to database columns through a
' query builder cached in a shared field. An object counts as new while CreatedDate still holds
' Date's default value. That test drives Save, which sets the stamps in memory after a successful
' base save, and Delete, which skips the base call for new objects. For writing, the builder rows
' name CurrentUserID and CurrentTime as the value sources; for loading, they read user names
' through two joins on the accounts table.
Imports System.Text
Imports TorreTo.Data
Imports TorreTo.Data.Authentication

Public Class TimestampedObject
    Inherits DataObject

#Region " Declarations "

    Protected m_Timestamp As New Timestamp
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

#End Region


#Region " Properties "

    ''' <summary>
    ''' Any object whose CreatedDate was never set still holds Date's default, Nothing, and so
    ''' counts as new.
    ''' </summary>
    Protected Overrides ReadOnly Property IsNew() As Boolean
        Get
            If CreatedDate = Nothing Then
                IsNew = True
            Else
                IsNew = False
            End If
        End Get
    End Property

    Public ReadOnly Property Timestamp() As Timestamp
        Get
            Timestamp = m_Timestamp
        End Get
    End Property

    Public Property ModifiedDate() As Date
        Get
            ModifiedDate = m_Timestamp.ModifiedDate
        End Get
        Set(ByVal Value As Date)
            m_Timestamp.ModifiedDate = Value
        End Set
    End Property

    Public Property ModifiedBy() As String
        Get
            ModifiedBy = m_Timestamp.ModifiedBy
        End Get
        Set(ByVal Value As String)
            m_Timestamp.ModifiedBy = Value
        End Set
    End Property

    Public Property CreatedDate() As Date
        Get
            CreatedDate = m_Timestamp.CreatedDate
        End Get
        Set(ByVal Value As Date)
            m_Timestamp.CreatedDate = Value
        End Set
    End Property

    Public Property CreatedBy() As String
        Get
            CreatedBy = m_Timestamp.CreatedBy
        End Get
        Set(ByVal Value As String)
            m_Timestamp.CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' CurrentUserID and CurrentTime are the property names the builder rows below give as sources
    ''' for the written user and time columns; CurrentUserName is what Save puts into the in-memory
    ''' stamps.
    ''' </summary>
    Public ReadOnly Property CurrentUserID() As Guid
        Get
            CurrentUserID = Security.CurrentUser.ID
        End Get
    End Property

    Public ReadOnly Property CurrentUserName() As String
        Get
            CurrentUserName = Security.CurrentUser.Name
        End Get
    End Property

    Public ReadOnly Property CurrentTime() As Date
        Get
            CurrentTime = DateTime.Now
        End Get
    End Property

#End Region

#Region " Constructors "

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ObjectCreatedBy As String, _
                         ByVal ObjectCreatedDate As Date, _
                         ByVal ObjectModifiedBy As String, _
                         ByVal ObjectModifiedDate As Date)
        MyBase.New()
        m_Timestamp = New Timestamp(ObjectCreatedBy, ObjectCreatedDate, ObjectModifiedBy, ObjectModifiedDate)
    End Sub

    Public Sub New(ByVal ObjectTimestamp As Timestamp)
        MyBase.New()
        m_Timestamp = ObjectTimestamp
    End Sub

#End Region

#Region " Dynamic Query Builder "

    Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property

    Private Function CreatePrivateQueryBuilder() As QueryBuilder

        Dim QB As New QueryBuilder(MyBase.BaseQueryBuilder)
        Dim sth As StringBuilder
        With QB

            .TableAlias = "t"

            .Schema.Rows.Add("CreatedDate", "CreatedDate", ColumnFlags.Where Or ColumnFlags.Load)
            .Schema.Rows.Add("CreatedBy", "CurrentUserID", ColumnFlags.New)
            ' On load, the name comes from the joined account alias c. When the LEFT OUTER JOIN
            ' finds no account, the value is null and IsNull puts 'deleted user' in its place.
            .Schema.Rows.Add("IsNull(c.UserName, 'deleted user') AS 'CreatedBy'", "CreatedBy", ColumnFlags.Load)
            .Schema.Rows.Add("CreatedBy", "CreatedBy", ColumnFlags.Where)
            .Schema.Rows.Add("ModifiedDate", "ModifiedDate", ColumnFlags.Where Or ColumnFlags.Load)
            ' ModifiedDate is written from CurrentTime only on update. No row in this builder
            ' writes CreatedDate.
            .Schema.Rows.Add("ModifiedDate", "CurrentTime", ColumnFlags.Update)
            .Schema.Rows.Add("ModifiedBy", "CurrentUserID", ColumnFlags.New Or ColumnFlags.Update)
            .Schema.Rows.Add("IsNull(m.UserName, 'deleted user') AS 'ModifiedBy'", "ModifiedBy", ColumnFlags.Load)
            .Schema.Rows.Add("ModifiedBy", "ModifiedBy", ColumnFlags.Where)

            ' Build the join syntax. It's a little more complicated, so we'll do it using a string builder.
            sth = New StringBuilder(.SelectJoin)
            With sth
                ' The aliases c and m here must match those in the IsNull expressions above. The
                ' joins are appended to whatever SelectJoin already holds.
                .Append(" LEFT OUTER JOIN [Security.Users.Accounts] c ON c.UserId = ")
                .Append(QB.GetAliasedColumn("CreatedBy"))
                .Append(" LEFT OUTER JOIN [Security.Users.Accounts] m ON m.UserId = ")
                .Append(QB.GetAliasedColumn("ModifiedBy"))
            End With
            .SelectJoin = sth.ToString()

        End With

        CreatePrivateQueryBuilder = QB

    End Function

#End Region

#Region " Methods "

    ''' <summary>
    ''' The base save runs first, and the stamps change only when it returns true. IsNew reads
    ''' CreatedDate, which this method sets only after that check, so on a first save the created
    ''' and modified stamps both get the same time d.
    ''' </summary>
    Public Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
        Dim b As Boolean = False

        b = MyBase.Save(SaveAll)

        If b Then
            ' One clock reading is used for every stamp set in this call.
            Dim d As Date = DateTime.Now
            If IsNew() Then
                CreatedDate = d
                CreatedBy = CurrentUserName
            End If
            ModifiedDate = d
            ModifiedBy = CurrentUserName
        End If

        Save = b

    End Function

    ''' <summary>
    ''' A new object returns False without reaching the base delete.
    ''' </summary>
    Public Overrides Function Delete(Optional ByVal DeleteAll As Boolean = True) As Boolean
        If Not IsNew() Then
            Delete = MyBase.Delete(DeleteAll)
        Else
            Delete = False
        End If
    End Function

    Public Overrides Function DumpObject(Optional ByVal Indent As Int32 = 0) As String
        Dim os As New StringBuilder()
        Dim sp As String = String.Empty

        If Indent > 0 Then
            sp = sp.PadLeft(Indent)
        End If

        os.Append(MyBase.DumpObject(Indent))
        os.Append(Me.Timestamp.DumpObject(Indent))

        DumpObject = os.ToString()
    End Function

#End Region
End Class
