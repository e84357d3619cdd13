Option Strict On
Imports System.ComponentModel
Imports System.Text
Imports TorreTo.Data

''' <summary>
''' Our base class for storing information in the workflow tables.
''' </summary>
''' <remarks>
''' Includes creation and modification timestamps and disablement flags
''' </remarks>
Public Class NamedTimestampedObject
    Inherits NamedObject

    Protected m_Timestamp As Timestamp = New Timestamp

    ''' <summary>
    ''' Our timestamp object
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property Timestamp() As Timestamp
        Get
            Return m_Timestamp
        End Get
    End Property

    ''' <summary>
    ''' Our modified date
    ''' </summary>
    ''' <remarks>Stores the date of the most recent change to the object</remarks>
    Public Property ModifiedDate() As DateTime
        Get
            Return m_Timestamp.ModifiedDate
        End Get
        Set(ByVal value As DateTime)
            m_Timestamp.ModifiedDate = value
        End Set
    End Property

    ''' <summary>
    ''' Our modified by ID
    ''' </summary>
    ''' <remarks>Stores the ID of the user that made the most recent modification</remarks>
    Public Property ModifiedBy() As String
        Get
            Return m_Timestamp.ModifiedBy
        End Get
        Set(ByVal value As String)
            m_Timestamp.ModifiedBy = value
        End Set
    End Property

    Public Property CreatedDate() As DateTime
        Get
            Return m_Timestamp.CreatedDate
        End Get
        Set(ByVal value As DateTime)
            m_Timestamp.CreatedDate = value
        End Set
    End Property

    Public Property CreatedBy() As String
        Get
            Return m_Timestamp.CreatedBy
        End Get
        Set(ByVal value As String)
            m_Timestamp.CreatedBy = value
        End Set
    End Property

    Public ReadOnly Property CurrentUserID() As Guid
        Get
            Return Authentication.Security.CurrentUser.ID
        End Get
    End Property

    Public ReadOnly Property CurrentUserName() As String
        Get
            Return Authentication.Security.CurrentUser.Name
        End Get
    End Property

    Public ReadOnly Property CurrentTime() As DateTime
        Get
            Return Date.Now
        End Get
    End Property

    Private m_Disabled As Boolean = False
    ''' <summary>
    ''' Whether or not the item has been disabled
    ''' </summary>
    ''' <remarks></remarks>
    <Description("Flag that indicates that the object has been disabled and should not be used"), Browsable(True), Category("Default")> _
    Public Property Disabled() As Boolean
        Get
            Return m_Disabled
        End Get
        Set(ByVal value As Boolean)
            m_Disabled = value
        End Set
    End Property
    ''' <summary>
    ''' Our description
    ''' </summary>
    ''' <remarks>Stores the description of the object</remarks>
    Private m_Description As String = String.Empty
    <Description("Description"), Browsable(True), Category("Default")> _
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            m_Description = value
        End Set
    End Property
    '----------------------------------------------------------------------------------------------------------------------
    ' New
    '----------------------------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' Default constructor for new workflow object
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Constructor to create an existing WorkflowObject
    ''' </summary>
    ''' <param name="objectID">ID of the object</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal objectID As Guid)
        MyBase.New(objectID)
    End Sub

    ''' <summary>
    ''' Constructor to create a new WorkflowObject
    ''' </summary>
    ''' <param name="ObjectName">Name of the object</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ObjectName As String)
        MyBase.New(ObjectName)
    End Sub

    ''' <summary>
    ''' Creates a new WorkflowObject with the given modification and creation info
    ''' </summary>
    ''' <param name="ObjectCreatedBy">Created by ID</param>
    ''' <param name="ObjectCreatedDate">Created date</param>
    ''' <param name="ObjectModifiedBy">Modified by ID</param>
    ''' <param name="ObjectModifiedDate">Modified date</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ObjectCreatedBy As String, _
       ByVal ObjectCreatedDate As DateTime, _
       ByVal ObjectModifiedBy As String, _
       ByVal ObjectModifiedDate As DateTime)
        MyBase.New()
        ' Replaces the default Timestamp created by the field initializer.
        m_Timestamp = New Timestamp(ObjectCreatedBy, ObjectCreatedDate, ObjectModifiedBy, ObjectModifiedDate)
    End Sub

    ''' <summary>
    ''' Creates a new NamedTimestampedObject with the given Timestamp
    ''' </summary>
    ''' <param name="ObjectTimestamp">Timestamp to apply</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ObjectTimestamp As Timestamp)
        m_Timestamp = ObjectTimestamp
    End Sub

    ''' <summary>
    ''' Copies a NamedTimestampedObject to the current one.
    ''' </summary>
    ''' <param name="SourceObject">Object to copy</param>
    ''' <remarks></remarks>
    Public Overloads Sub Copy(ByVal SourceObject As NamedTimestampedObject, Optional ByVal CopyAll As Boolean = True, Optional ByVal SuppressCopyOf As Boolean = False)
        MyBase.Copy(SourceObject, CopyAll, SuppressCopyOf)
        If Not SourceObject Is Nothing Then
            Disabled = SourceObject.Disabled
            If Not SuppressCopyOf Then
                ' Without SuppressCopyOf the description gets a prefix: "Main" becomes "Copy
                ' of Main".
                Description = String.Format("Copy of {0}", SourceObject.Description)
            Else
                Description = String.Format("{0}", SourceObject.Description)
            End If
        End If
    End Sub

#Region "Query Building"

    ''' <summary>
    ''' Shared and private, so this class keeps its own builder, created on first use.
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
        Dim CurrentQueryBuilder As QueryBuilder = New QueryBuilder(MyBase.BaseQueryBuilder)
        Dim selectJoin As StringBuilder
        With CurrentQueryBuilder
            ' Columns of this table are qualified with alias "t".
            .TableAlias = "t"
            .Schema.Rows.Add("Disabled", "Disabled")
            .Schema.Rows.Add("CreatedDate", "CreatedDate", ColumnFlags.Distinct Or ColumnFlags.ReadOnlyList)
            ' CurrentUserID and CurrentTime are named here as schema properties for the
            ' CreatedBy, ModifiedBy and ModifiedDate columns.
            .Schema.Rows.Add("CreatedBy", "CurrentUserID", ColumnFlags.ReadOnly)
            ' IsNull shows 'deleted user' when the joined account row is missing.
            .Schema.Rows.Add("IsNull(c.UserName, 'deleted user') AS 'CreatedBy'", "CreatedBy", ColumnFlags.Distinct)
            .Schema.Rows.Add("CreatedBy", "CreatedBy", ColumnFlags.ReadOnlyList)
            .Schema.Rows.Add("ModifiedDate", "ModifiedDate", ColumnFlags.Distinct Or ColumnFlags.ReadOnlyList)
            .Schema.Rows.Add("ModifiedDate", "CurrentTime", ColumnFlags.WriteOnly)
            .Schema.Rows.Add("ModifiedBy", "CurrentUserID", ColumnFlags.ReadOnly Or ColumnFlags.WriteOnly)
            .Schema.Rows.Add("IsNull(m.UserName, 'deleted user') AS 'ModifiedBy'", "ModifiedBy", ColumnFlags.Distinct)
            .Schema.Rows.Add("ModifiedBy", "ModifiedBy", ColumnFlags.ReadOnlyList)

            ' Starts from the inherited SelectJoin so earlier joins are kept.
            selectJoin = New StringBuilder(.SelectJoin)
            With selectJoin
                ' The c and m aliases used above refer to these joins; an outer join keeps
                ' records whose user account is missing.
                .Append(" LEFT OUTER JOIN [Security.Users.Accounts] c ON c.UserId = ")
                .Append(CurrentQueryBuilder.GetAliasedColumn("CreatedBy"))
                .Append(" LEFT OUTER JOIN [Security.Users.Accounts] m ON m.UserId = ")
                .Append(CurrentQueryBuilder.GetAliasedColumn("ModifiedBy"))
            End With
            .SelectJoin = selectJoin.ToString
        End With
        Return CurrentQueryBuilder
    End Function


#End Region

    ''' <summary>
    ''' Saves the workflow object (used for non-approval objects)
    ''' </summary>
    ''' <returns>Boolean indicating if save was successful</returns>
    ''' <remarks></remarks>
    Public Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
        Dim Result As Boolean = False
        ' An empty name throws before anything is written.
        If Name.Length = 0 Then Throw New System.NullReferenceException("Name cannot be blank")

        'if no description, use name as description
        If Description.Length = 0 Then
            ' Set before the base save so the copied description is stored.
            Description = Name
        End If

        'call basefunction which calls each containing QueryInfo's write function
        Result = MyBase.Save(SaveAll)

        'if the save was successful, update our timestamps
        If Result Then
            ' Timestamps are updated in memory only after a successful save, and they hold the
            ' user name, not the user ID.
            Dim CurrentTime As Date = Date.Now
            ' Nothing for a DateTime is DateTime.MinValue, so an unset created date marks the
            ' first save.
            If DateTime.Compare(CreatedDate, Nothing) = 0 Then
                'First save
                CreatedDate = CurrentTime
                CreatedBy = CurrentUserName
            End If
            ModifiedDate = CurrentTime
            ModifiedBy = CurrentUserName
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Deletes the object
    ''' </summary>
    ''' <returns>Boolean indicating if successful</returns>
    ''' <remarks></remarks>
    Public Overrides Function Delete(Optional ByVal DeleteAll As Boolean = True) As Boolean
        'new objects cannot be deleted
        If IsNew Then
            ' Unsaved objects return False and delete nothing.
            Return (False)
        End If
        Return MyBase.Delete(DeleteAll)
    End Function

    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim DumpString As StringBuilder = New StringBuilder
        Dim sIndent As String = String.Empty
        If Indent > 0 Then
            sIndent = sIndent.PadLeft(Indent)
        End If

        DumpString.Append(MyBase.DumpObject(Indent))
        DumpString.AppendLine(sIndent & "Description: " & Me.Description)
        DumpString.AppendLine(sIndent & "Disabled: " & Me.Disabled.ToString)

        'Dump all timestamp info
        DumpString.Append(Timestamp.DumpObject(Indent))
        Return DumpString.ToString
    End Function
End Class
