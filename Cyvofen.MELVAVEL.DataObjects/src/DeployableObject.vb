' Adds project membership and per-language name and description strings to a numbered object that
' belongs to a concept. Projects are loaded on first access through the [MELVAVEL.Projects.Items]
' link table, and they are written back only after a successful base save. Language strings are
' loaded for each non-default language of the object's concept. Saving them deletes all of the
' object's strings and then inserts the non-empty ones again. Delete removes these associated rows
' before the base delete runs.
Option Strict On
Imports System.ComponentModel
Imports System.Text
Imports TorreTo.Data
Imports TorreTo.Data.Connectivity
Imports System.Data.Common

''' <summary>
''' Class that is the base of all releasable objects.
''' </summary>
''' <remarks>
''' This class implements all common base features of the releasable objects including names,
''' descriptions, numbers, and projects.  Additionally, it provides functions
''' for resolving ID's to names and names to ID's needed by many different
''' objects
''' </remarks>
Public Class DeployableObject
    Inherits NumberedObject

    ''' <summary>
    ''' Nothing means the projects were never loaded; the property below loads them on first read,
    ''' and OnDeleted resets the field to Nothing so the next read reloads.
    ''' </summary>
    Private m_Projects As NamedTimestampedObjectList(Of Project) = Nothing
    <Browsable(True), Category("Default"), Description("List of Projects that this item belongs to")> _
    Protected ReadOnly Property Projects() As NamedTimestampedObjectList(Of Project)
        Get
            If m_Projects Is Nothing Then
                LoadProjects()
            End If
            Return m_Projects
        End Get
    End Property

    ''' <summary>
    ''' The project associated with this deployable object
    ''' </summary>
    ''' <value>Project</value>
    ''' <returns>Project</returns>
    ''' <remarks></remarks>
    <Description("Description"), Browsable(True), Category("Default")> _
    Public Property Project() As Project
        Get
            ' Only the first entry is exposed, so if LoadProjects returns several rows ordered by
            ' ProjectName, the alphabetically first one wins.
            If Projects.Count = 0 Then Return Nothing
            Return Projects(0)
        End Get
        Set(ByVal Value As Project)
            ' Reading Projects here loads from the database when not yet loaded, then clears it,
            ' so after a set the list holds zero or one project.
            Projects.Clear(True)
            If Not Value Is Nothing Then Projects.Add(Value)
        End Set
    End Property

    ''' <summary>
    ''' Outer key is a language ID; each inner dictionary holds exactly the keys "Name" and
    ''' "Description" as filled by LoadLanguageStrings.
    ''' </summary>
    Private m_LanguageStrings As Dictionary(Of Guid, Dictionary(Of String, String)) = Nothing
    <Description("Description"), Browsable(True), Category("Default")> _
     Public ReadOnly Property LanguageStrings() As Dictionary(Of Guid, Dictionary(Of String, String))
        Get
            If m_LanguageStrings Is Nothing Then LoadLanguageStrings()
            Return m_LanguageStrings
        End Get
    End Property

    ''' <summary>
    ''' Creates an empty Item object
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Creates a new item object with the given ID
    ''' </summary>
    ''' <param name="UniqueID">ID of the object</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal UniqueID As Guid)
        MyBase.New(UniqueID)
    End Sub

    ''' <summary>
    ''' Creates a new item object with the given name
    ''' </summary>
    ''' <param name="Name">Name of the object</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal Name As String)
        ' Name-only creation starts the number at 0.
        MyBase.New(Name, 0)
    End Sub

    ''' <summary>
    ''' Creates a new item with the given name and number
    ''' </summary>
    ''' <param name="Name">Name of the item</param>
    ''' <param name="Number">Number of the item</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal Name As String, ByVal Number As Integer)
        MyBase.New(Name, Number)
    End Sub

    ''' <summary>
    ''' Creates a new item based on the passed item
    ''' </summary>
    ''' <param name="SourceItem">Source item</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal SourceItem As DeployableObject)
        ' This calls the base Copy, not this class's Copy, so the source's project is not carried
        ' over by this constructor.
        MyBase.Copy(SourceItem)
    End Sub

    ''' <summary>
    ''' Copies
    ''' </summary>
    ''' <param name="SourceItem"></param>
    ''' <remarks></remarks>
    Public Overloads Sub Copy(ByVal SourceItem As Item, Optional ByVal CopyAll As Boolean = True)
        MyBase.Copy(SourceItem, CopyAll)
        If Not SourceItem Is Nothing Then
            With SourceItem
                ' Goes through the Project setter, which replaces this object's project list with
                ' the source's first project or empties it when the source has none.
                Project = SourceItem.Project
            End With
        End If
    End Sub

#Region "DataObject overrides"

    ''' <summary>
    ''' Reuses the existing list when present, so callers holding the Projects reference see the
    ''' refreshed contents.
    ''' </summary>
    Public Overridable Sub LoadProjects()
        If m_Projects Is Nothing Then
            m_Projects = New NamedTimestampedObjectList(Of Project)
        Else
            m_Projects.Clear(True)
        End If

        ' An object with an empty ID gets an empty project list without querying.
        If ID <> Guid.Empty Then
            Dim ProjectsSql As String = String.Empty
            Dim ProjectQueryBuilder As QueryBuilder = (New Project).QueryBuilder
            Dim ProjectIdParam As SqlClient.SqlParameter = Nothing
            Dim joinClause As New System.Text.StringBuilder
            joinClause.Append("INNER JOIN [MELVAVEL.Projects.Items] ON [MELVAVEL.Projects.Items].ProjectId = ")
            joinClause.Append(ProjectQueryBuilder.GetQualifiedColumn("ProjectId"))
            ProjectQueryBuilder.AppendJoin(joinClause.ToString)

            ' Distinct collapses repeated link rows, so a project linked twice to the same object
            ' is listed once.
            ProjectQueryBuilder.Distinct = True
            ProjectQueryBuilder.AppendWhere("[MELVAVEL.Projects.Items].ObjectId = @ObjectID")
            ProjectQueryBuilder.AppendOrderBy("ProjectName")

            ProjectIdParam = New SqlClient.SqlParameter("@ObjectID", ID)

            ProjectsSql = ProjectQueryBuilder.GetSelectQuery

            ' Each row becomes a new Project filled from that row's columns.
            Using pdt As DataTable = Connection.ExecuteDataTable(ProjectsSql, ProjectIdParam)
                For Each dr As DataRow In pdt.Rows
                    Dim CurrentProject As New Project
                    CurrentProject.Fill(dr)
                    m_Projects.Add(CurrentProject)
                Next
            End Using
        End If
    End Sub

    Public Overrides Overloads Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
        Dim Result As Boolean = False
        Result = MyBase.Save(SaveAll)
        ' Project links are written only when the base save reports success.
        If Result Then
            SaveProjects()
        End If
        Return Result
    End Function

    Protected Sub SaveProjects()
        ' If projects were never loaded, the link table is left untouched; otherwise every link
        ' for this object is deleted and at most one is re-inserted, both in one transaction.
        If Not m_Projects Is Nothing Then
            Dim sSql As New List(Of String)
            Dim sParams As New List(Of SqlClient.SqlParameter)

            Dim psSql As New StringBuilder
            psSql.Append("DELETE FROM [MELVAVEL.Projects.Items] ")
            psSql.Append("WHERE ObjectId = @ObjectID ")
            sSql.Add(psSql.ToString)
            sParams.Add(New SqlClient.SqlParameter("@ObjectID", ID))

            ' Only the first project is persisted, so any further list entries are dropped from
            ' the link table on save.
            If Not Project Is Nothing Then
                sSql.Add("INSERT INTO [MELVAVEL.Projects.Items] (ProjectId, ObjectId) VALUES ( @ProjectId, @ObjectID )")
                sParams.Add(New SqlClient.SqlParameter("@ProjectID", Project.ID))
            End If

            Connection.ExecuteTransaction(sSql, sParams.ToArray)
        End If
    End Sub

    Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
        Dim sq As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)
        ' ParameterSuffix keeps parameter names distinct when several objects' delete queries are
        ' combined, e.g. suffix "2" yields @ObjectID2.
        Dim qi As New QueryInfo

        qi.Queries.Add("DELETE FROM [MELVAVEL.Projects.Items] WHERE ObjectId = @ObjectId" & ParameterSuffix)
        qi.Parameters.Add(New SqlClient.SqlParameter("@ObjectID" & ParameterSuffix, ID))
        ' Appending the base queries after the link delete makes the link rows go before the base
        ' delete runs.
        qi.Append(sq)
        Return qi
    End Function

    Public Overrides Sub OnDeleted()
        MyBase.OnDeleted()
        ' Discarding the cached list forces a reload on the next read of Projects.
        m_Projects = Nothing
    End Sub

    Public Overrides Sub LoadAssociatedObjects()
        MyBase.LoadAssociatedObjects()
        LoadLanguageStrings()
    End Sub

    Public Sub LoadLanguageStrings()
        If m_LanguageStrings Is Nothing Then
            m_LanguageStrings = New Dictionary(Of Guid, Dictionary(Of String, String))
        End If
        ' Cleared on every call, so reloading replaces rather than merges entries.
        m_LanguageStrings.Clear()
        If ID <> Guid.Empty Then
            For Each tlang As Language In Concept.Languages
                ' Default-language text is not stored here; only other languages get Name and
                ' Description entries.
                If Not tlang.IsDefault Then
                    m_LanguageStrings.Add(tlang.ID, New Dictionary(Of String, String))
                    m_LanguageStrings(tlang.ID).Add("Name", tlang.GetString(ID, "Name"))
                    m_LanguageStrings(tlang.ID).Add("Description", tlang.GetString(ID, "Description"))
                End If
            Next
        End If
    End Sub

    Public Overrides Sub SaveAssociatedObjects()
        MyBase.SaveAssociatedObjects()
        SaveLanguageStrings()
    End Sub

    Public Sub SaveLanguageStrings()
        ' Nothing means never loaded, so stored strings stay as they are rather than being wiped.
        If m_LanguageStrings Is Nothing Then
            Exit Sub
        End If
        ' Everything is deleted first, then only non-empty texts are saved; e.g. Name "Alpha" with
        ' an empty Description produces a single Name row for that language.
        DeleteLanguageStrings()
        For Each tID As Guid In m_LanguageStrings.Keys
            'name
            Using tLangStrName As New LanguageString(ID, tID, "Name", m_LanguageStrings(tID)("Name"))
                If tLangStrName.Text.Length > 0 Then
                    tLangStrName.Save()
                End If
            End Using
            'description
            Using tlangstr As New LanguageString(ID, tID, "Description", m_LanguageStrings(tID)("Description"))
                If tlangstr.Text.Length > 0 Then
                    tlangstr.Save()
                End If
            End Using
        Next
    End Sub

    Public Overrides Sub DeleteAssociatedObjects()
        MyBase.DeleteAssociatedObjects()
        DeleteLanguageStrings()
    End Sub

    Public Sub DeleteLanguageStrings()
        ' Does nothing unless the strings were loaded first.
        If m_LanguageStrings Is Nothing Then Exit Sub
        Dim sSql As New List(Of String)
        Dim sParams As New List(Of SqlClient.SqlParameter)

        If ID <> Guid.Empty Then
            'delete old language state
            sSql.Add("DELETE FROM [MELVAVEL.Languages.Strings] Where ObjectId=@ObjectId")
            sParams.Add(New SqlClient.SqlParameter("@ObjectId", ID))
            Connection.ExecuteTransaction(sSql, sParams.ToArray)
        End If
    End Sub

    Public Overrides Function Delete(Optional ByVal DeleteAll As Boolean = True) As Boolean
        'new objects cannot be deleted
        If IsNew Then
            Return (False)
        End If
        ' Associated rows are removed before the base delete only when DeleteAll is set.
        If DeleteAll Then
            DeleteAssociatedObjects()
        End If
        Return MyBase.Delete(DeleteAll)
    End Function


#End Region

#Region "Debugging"
    ''' <summary>
    ''' debugging
    ''' </summary>
    ''' <param name="Indent"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim DumpString As StringBuilder = New StringBuilder
        Dim sIndent As String = String.Empty
        If Indent > 0 Then sIndent = sIndent.PadLeft(Indent)

        DumpString.Append(MyBase.DumpObject(Indent))
        ' Reading Project may load the project list from the database; the project lines appear
        ' only when one exists.
        If Not Project Is Nothing Then
            DumpString.AppendLine(sIndent & "Project ID: " & Project.ID.ToString)
            DumpString.AppendLine(sIndent & "Project Name: " & Project.Name)
        End If
        Return DumpString.ToString
    End Function
#End Region


End Class
