' Gives a GUID-identified object the same created and modified stamps, column rows and user-name
' joins as the timestamped base. Its builder is built from UniqueObject's builder and cached in a
' shared field. Unlike the timestamped base, it also accepts an object ID in a constructor. Save
' decides whether to set the creation stamp by testing CreatedDate directly, while Delete relies
' on the inherited IsNew.
Imports System.Text
Imports TorreTo.Data
Imports TorreTo.Data.Authentication

Public Class UniqueTimestampedObject
    Inherits UniqueObject

#Region " Declarations "

    Protected m_Timestamp As New Timestamp
    ''' <summary>
    ''' Shared by every instance of this class and created on the first read of BaseQueryBuilder.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

#End Region

#Region " Properties "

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

    ''' <summary>
    ''' Only the ID goes to the base; the stamps stay as the field initializer created them.
    ''' </summary>
    Public Sub New(ByVal objectID As Guid)
        MyBase.New(objectID)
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

        ' Built from UniqueObject's builder, so this class's rows are added to whatever that
        ' builder holds.
        Dim QB As New QueryBuilder(MyBase.BaseQueryBuilder)
        Dim sth As StringBuilder
        With QB

            .TableAlias = "t"

            .Schema.Rows.Add("CreatedDate", "CreatedDate", ColumnFlags.Where Or ColumnFlags.Load)
            ' CreatedBy and ModifiedBy each have three rows: one written from CurrentUserID, one
            ' loaded as a user name from a join, and the raw column with the Where flag.
            .Schema.Rows.Add("CreatedBy", "CurrentUserID", ColumnFlags.New)
            ' When no account matches the stored user, the LEFT OUTER JOIN yields null and IsNull
            ' loads 'deleted user' instead.
            .Schema.Rows.Add("IsNull(c.UserName, 'deleted user') AS 'CreatedBy'", "CreatedBy", ColumnFlags.Load)
            .Schema.Rows.Add("CreatedBy", "CreatedBy", ColumnFlags.Where)
            .Schema.Rows.Add("ModifiedDate", "ModifiedDate", ColumnFlags.Where Or ColumnFlags.Load)
            ' ModifiedDate is written from CurrentTime only on update, and ModifiedBy from
            ' CurrentUserID on both insert and update.
            .Schema.Rows.Add("ModifiedDate", "CurrentTime", ColumnFlags.Update)
            .Schema.Rows.Add("ModifiedBy", "CurrentUserID", ColumnFlags.New Or ColumnFlags.Update)
            .Schema.Rows.Add("IsNull(m.UserName, 'deleted user') AS 'ModifiedBy'", "ModifiedBy", ColumnFlags.Load)
            .Schema.Rows.Add("ModifiedBy", "ModifiedBy", ColumnFlags.Where)

            ' Build the join syntax. It's a little more complicated, so we'll do it using a string builder.
            sth = New StringBuilder(.SelectJoin)
            With sth
                ' The aliases c and m must match the IsNull expressions above. The joins are
                ' appended after any SelectJoin text the base builder already set.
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
    ''' The in-memory stamps change only when the base save returns true, so a failed save leaves
    ''' them unchanged. One clock reading d is used for every stamp set in this call.
    ''' </summary>
    Public Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
        Dim b As Boolean = False

        b = MyBase.Save(SaveAll)

        If b Then
            Dim d As Date = DateTime.Now
            ' Tests CreatedDate itself rather than IsNew, so the creation stamp is filled exactly
            ' when no creation date is held yet, and a later save never changes it.
            If CreatedDate = Nothing Then
                CreatedDate = d
                CreatedBy = CurrentUserName
            End If
            ModifiedDate = d
            ModifiedBy = CurrentUserName
        End If

        Save = b

    End Function

    ''' <summary>
    ''' Uses the inherited IsNew; when it is true, the result is False and the base delete is never
    ''' called.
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

        ' The base dump comes first, then the timestamp's own dump at the same indent.
        os.Append(MyBase.DumpObject(Indent))
        os.Append(Me.Timestamp.DumpObject(Indent))

        DumpObject = os.ToString()
    End Function

#End Region

End Class
