Imports System.ComponentModel
Imports TorreTo.Data
Imports System.Text
Imports System.Data.SqlClient

''' <summary>
''' An application stored in MELVAVEL.Applications. Its link to a workstation lives in
''' MELVAVEL.Workstations.Applications, not in its own table.
''' </summary>
Public Class Application
    Inherits NamedTimestampedObject

    ''' <summary>
    ''' Constructs a new instance of an Application class.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Constructs an Application object from the database where the property 
    ''' Name equals the value of the parameter Name.
    ''' </summary>
    Public Sub New(ByVal Name As String)
        MyBase.New(Name)
    End Sub

    ''' <summary>
    ''' Constructs an Application object from the database where the property 
    ''' ID equals the value of the parameter ApplicationId.
    ''' </summary>
    Public Sub New(ByVal ApplicationId As Guid)
        MyBase.New(ApplicationId)
    End Sub

    ''' <summary>
    ''' Constructs an Application object to be used as a copy.
    ''' </summary>
    Public Sub New(ByVal SourceApplication As Application)
        MyBase.New()
        Copy(SourceApplication)
    End Sub

    ''' <summary>
    ''' Constructs an Application object to be used as a copy.
    ''' </summary>
    Friend Sub New(ByVal ThisWorkstationID As Guid, ByVal SourceApplication As Application)
        MyBase.New()
        Me.Copy(SourceApplication)
        Me.WorkstationID = ThisWorkstationID
    End Sub

    ''' <summary>
    ''' Constructs an Application object to be used as a copy.
    ''' </summary>
    Friend Sub New(ByVal ThisWorkstationID As Guid, ByVal Name As String)
        ' Loads by name through the base constructor, then sets the workstation field
        ' directly.
        MyBase.New(Name)
        m_WorkstationId = ThisWorkstationID
    End Sub

    Private m_WorkstationId As Guid = Guid.Empty
    ''' <summary>
    ''' ID of the workstation
    ''' </summary>
    ''' <value>The ID of the workstation.</value>
    <Browsable(True), Category("Default"), Description("ID of the workstation")>
    <DataObjectListParentId()>
    Public Property WorkstationID() As Guid
        Get
            Return m_WorkstationId
        End Get
        Set(ByVal value As Guid)
            m_WorkstationId = value
        End Set
    End Property

    ''' <summary>
    ''' Copies all properties from the source object.
    ''' </summary>
    Public Shadows Sub Copy(ByVal SourceObject As Application, Optional ByVal CopyAll As Boolean = True)
        MyBase.Copy(SourceObject, CopyAll)

        If Not SourceObject Is Nothing Then

        End If

        If CopyAll Then CopyAssociatedObjects(SourceObject)

    End Sub

    ''' <summary>
    ''' Copies all properties from the source object.
    ''' </summary>
    Public Sub CopyAssociatedObjects(ByVal SourceObject As Application)

        If Not SourceObject Is Nothing Then
            ' Copy associated objects

        End If

    End Sub

    Private Shared m_QueryBuilder As QueryBuilder = Nothing

    ''' <summary>
    ''' Returns a QueryBuilder consisting of all database columns and tables required to load or save this object
    ''' </summary>
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property

    ''' <summary>
    ''' Creates and returns an instance of this object's QueryBuilder.
    ''' </summary>
    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        Dim qbuilder As QueryBuilder = New QueryBuilder(MyBase.BaseQueryBuilder)

        With qbuilder

            .Table = "MELVAVEL.Applications"

            .Schema.Rows.Add("ApplicationID", "ID", ColumnFlags.ReadOnly)
            .Schema.Rows.Add("ApplicationName", "Name")
            .Schema.Rows.Add("ApplicationDescription", "Description")

        End With

        Return qbuilder

    End Function

    ''' <summary>
    ''' Performs additional load logic on associated objects owned by this application.
    ''' </summary>
    Public Overrides Sub LoadAssociatedObjects()
        MyBase.LoadAssociatedObjects()

    End Sub

    ''' <summary>
    ''' Saves any object owned by this application.
    ''' </summary>
    Public Overrides Sub SaveAssociatedObjects()
        MyBase.SaveAssociatedObjects()

        ' Save the workstation
        SaveWorkstation()
    End Sub

    ''' <summary>
    ''' Saves this application to a workstation
    ''' </summary>
    Public Sub SaveWorkstation()
        ' For a Guid, Nothing equals Guid.Empty, so an application with no workstation writes
        ' no link.
        If m_WorkstationId = Nothing Then Return

        Dim sqlQueries As New List(Of String)
        Dim sqlParams As New List(Of SqlParameter)

        'Delete (orphan) the application from this workstation
        Dim DeleteQuery As New StringBuilder
        DeleteQuery.Append("DELETE FROM [MELVAVEL.Workstations.Applications] WHERE ApplicationId = ")
        DeleteQuery.Append("@ApplicationId and WorkstationId = @WorkstationId")
        sqlQueries.Add(DeleteQuery.ToString)
        sqlParams.Add(New SqlParameter("@WorkstationId", m_WorkstationId))
        sqlParams.Add(New SqlParameter("@ApplicationId", ID))

        'Save (un-orphan) the application to this workstation. Saving without using the on delete
        'cascade allows us to preserve original timestamp information on this record.
        sqlQueries.Add("INSERT INTO [MELVAVEL.Workstations.Applications] (ApplicationId, WorkstationId) VALUES (@ApplicationId, @WorkstationId)")

        Connection.ExecuteTransaction(sqlQueries, sqlParams.ToArray)

    End Sub

    ''' <summary>
    ''' Returns the application delete query as a QueryInfo.
    ''' </summary>
    Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
        ' delete the base object from the MELVAVEL database along
        ' with any DataObjectList parent id records
        Dim qi As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)

        ' The link rows are removed before the application row. The suffix is appended to the
        ' parameter name, so a suffix of "2" gives @ApplicationId2 and several deletes can
        ' share one QueryInfo.
        Dim q As New QueryInfo

        ' Delete the application from its workstation association table
        q.Queries.Add("DELETE FROM [MELVAVEL.Workstations.Applications] WHERE ApplicationId = @ApplicationId" & ParameterSuffix)

        ' Append the above app workstation delete query to the generic
        ' app object delete query information
        q.Append(qi)

        Return q
    End Function


    ''' <summary>
    ''' Calls base object data logic from this event
    ''' </summary>
    Public Overrides Sub OnDeleted()
        MyBase.OnDeleted()

    End Sub

    ''' <summary>
    ''' Overrides the base object's dump method and adds application-specific property data to the base object's dump contents.
    ''' </summary>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim DumpString As New StringBuilder
        Dim strIndent = String.Empty
        If Indent > 0 Then strIndent = strIndent.PadLeft(Indent)

        DumpString.Append(MyBase.DumpObject(Indent))

        Return DumpString.ToString
    End Function

End Class
