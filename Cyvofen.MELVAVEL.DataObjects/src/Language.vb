' Represents one language within a concept, holding its translated strings and the sites that
' subscribe to it, all read lazily from the database. Strings are loaded in one query into two
' views that share the same LanguageString objects: a flat dictionary keyed
' "ObjectID.PropertyName" and a per-object dictionary keyed by ObjectID, then PropertyName.
' GetString reads the flat view, and SaveAssociatedObjects writes it back only if it was ever
' loaded. Copying a language rebuilds both views from fresh LanguageString copies. Deleting runs
' the strings delete ahead of the base delete queries, and OnDeleted drops the loaded strings so
' the next read reloads them.
Option Explicit On
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Text
Imports TorreTo.Data
Imports TorreTo.Data.Connectivity

Public Class Language : Inherits ConceptObject


#Region " Private Variables "
    ''' <summary>
    ''' Keyed "ObjectID.PropertyName"; Nothing means not yet loaded, and the Strings getter treats
    ''' that as the signal to load.
    ''' </summary>
    Private m_Strings As DataObjectDictionary(Of String, LanguageString) = Nothing 'Each language string belongs to this Language object
    ''' <summary>
    ''' Holds the same LanguageString instances as m_Strings, grouped by ObjectID and then by
    ''' PropertyName; it is replaced whenever m_Strings is reloaded or copied.
    ''' </summary>
    Private m_ObjectStrings As Dictionary(Of Guid, DataObjectDictionary(Of String, LanguageString)) = Nothing
    ''' <summary>
    ''' Stays Nothing until Sites is first read.
    ''' </summary>
    Private m_Sites As NamedTimestampedObjectList(Of Site) = Nothing
    Private m_IsDefault As Boolean = False
#End Region

#Region " Public Properties "

    ''' <summary>Collection of translated strings</summary>
    <Browsable(True), Category("Default"), Description("Collection of translated strings")> _
    Public ReadOnly Property Strings() As DataObjectDictionary(Of String, LanguageString)
        Get
            ' Also reloads after OnDeleted, which resets m_Strings to Nothing.
            If (m_Strings Is Nothing) Then LoadLanguageStrings()
            Return m_Strings
        End Get
    End Property

    ''' <summary>Collection of translated strings by ObjectId (Buttons, Items, Etc...)</summary>
    <Browsable(True), Category("Default"), _
     Description("Collection of translated strings by ObjectId (Buttons, Items, Etc...)")> _
    Public ReadOnly Property ObjectStrings() As Dictionary(Of Guid, DataObjectDictionary(Of String, LanguageString))
        Get
            ' m_ObjectStrings is filled by LoadLanguageStrings or CopyLanguageStrings, together with
            ' m_Strings, so checking m_Strings is enough to trigger a load here.
            If (m_Strings Is Nothing) Then LoadLanguageStrings()
            Return m_ObjectStrings
        End Get
    End Property

    ''' <summary>A count of sites that subscribe to this language</summary>
    <Browsable(True), Category("Default"), Description("A count of sites that subscribe to this language")> _
    Public ReadOnly Property SiteSubscriptionCount(ByVal strLanguageID As String) As Integer
        Get
            ' Counts sites using the given language ID together with this object's ConceptID, not
            ' this language's own ID; it queries the database on every read and caches nothing.
            Return GetSiteCount(strLanguageID)
        End Get
    End Property


    <Browsable(True), Category("Default"), Description("A collection of Site objects")> _
    Public ReadOnly Property Sites() As NamedTimestampedObjectList(Of Site)
        Get
            ' Loads once; later reads return the same list until LoadSites runs again.
            If (m_Sites Is Nothing) Then Me.LoadSites()
            Return m_Sites
        End Get
    End Property

    <Browsable(False),
     Category("Default"),
     Description("Gets or Sets the default language flag"),
     DataFieldBinding("IsDefault")>
    Public Property IsDefault() As Boolean
        Get
            Return m_IsDefault
        End Get
        Set(ByVal Value As Boolean)
            m_IsDefault = Value
        End Set
    End Property

#End Region

#Region " Constructor(s) "

    Public Sub New()

    End Sub

    Public Sub New(ByVal UniqueID As Guid)
        MyBase.New(UniqueID)
    End Sub

    Public Sub New(ByVal LanguageName As String)
        MyBase.New(LanguageName)
    End Sub

    Public Sub New(ByVal SourceLanguage As Language)
        ' CopyAll is True, so the source's strings are copied as new LanguageString objects.
        Me.Copy(SourceLanguage, True)
    End Sub

    Friend Sub New(ByVal ThisConceptID As Guid, ByVal SourceLanguage As Language)
        Me.Copy(SourceLanguage, True)
        ' Assigned after Copy, so copying cannot replace the concept ID given here.
        Me.ConceptID = ThisConceptID
    End Sub

    Friend Sub New(ByVal ThisConceptID As Guid, ByVal LanguageName As String)
        Me.New(LanguageName)
        Me.ConceptID = ThisConceptID
    End Sub

#End Region

    Public Overloads Sub Copy(ByVal SourceObject As Language, Optional ByVal CopyAll As Boolean = True)
        MyBase.Copy(SourceObject, CopyAll)
        If (SourceObject IsNot Nothing) Then
            With SourceObject
                'Do Not Forget Associated Objects
                If (CopyAll = True) Then
                    Me.CopyAssociatedObjects(SourceObject)
                End If
            End With
        End If
    End Sub

    Public Overloads Sub CopyAssociatedObjects(ByVal SourceObject As Language)
        If (SourceObject IsNot Nothing) Then
            'Copy Strings
            Me.CopyLanguageStrings(SourceObject)
        End If
    End Sub

    Public Overloads Sub CopyLanguageStrings(ByVal SourceObject As Language)
        If (SourceObject IsNot Nothing) Then
            With SourceObject
                ' Reading Me.Strings loads this language's strings first if none were loaded,
                ' which queries the database when ID is not empty, and then clears them.
                Me.Strings.Clear(True)
                ' Rebuilt from scratch so no grouping from the cleared strings survives.
                m_ObjectStrings = New Dictionary(Of Guid, DataObjectDictionary(Of String, LanguageString))
                Dim key As String
                Dim objString As LanguageString
                ' The source's keys are reused as they stand rather than rebuilt from ObjectID and
                ' PropertyName.
                For Each key In .Strings.Keys
                    ' LanguageString.Copy sets ObjectID, PropertyName and Text; LanguageID is not
                    ' among the fields it sets.
                    objString = New LanguageString(.Strings.Item(key))
                    Me.Strings.Add(key, objString)
                    If (Not m_ObjectStrings.ContainsKey(objString.ObjectID)) Then
                        m_ObjectStrings.Add(objString.ObjectID, New DataObjectDictionary(Of String, LanguageString))
                    End If
                    m_ObjectStrings.Item(objString.ObjectID).Add(objString.PropertyName, objString)
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Returns String.Empty when no string exists; for ObjectID g and PropertyName "Caption" the
    ''' lookup key is g.ToString &amp; ".Caption".
    ''' </summary>
    Public Function GetString(ByVal ObjectID As Guid, ByVal PropertyName As String) As String
        Dim Result As String = String.Empty

        If (Me.Strings IsNot Nothing) Then
            'Create the string key
            Dim StringKey As String = ObjectID.ToString & "." & PropertyName
            Dim SourceString As LanguageString = Nothing

            If (Me.Strings.TryGetValue(StringKey, SourceString)) Then
                Result = SourceString.Text
            End If
        End If

        Return Result
    End Function

    Public Function GetString(ByVal ObjectID As Guid, ByVal PropertyName As String, ByVal DefaultValue As String) As String
        ' Same lookup as the overload above, but a missing key yields DefaultValue instead of
        ' String.Empty.
        Dim Result As String = DefaultValue

        If (Me.Strings IsNot Nothing) Then
            'Create the string key
            Dim StringKey As String = ObjectID.ToString & "." & PropertyName
            Dim SourceString As LanguageString = Nothing

            If (Me.Strings.TryGetValue(StringKey, SourceString)) Then
                Result = SourceString.Text
            End If
        End If

        Return Result
    End Function

    Public Function GetString(ByVal SourceObject As NamedObject) As String
        ' SourceObject must not be Nothing, since its Name is read first; that Name is returned
        ' when no "ID.Name" translation exists.
        Dim Result As String = SourceObject.Name

        If (Me.Strings IsNot Nothing) Then
            'Create the string key
            Dim StringKey As String = SourceObject.ID.ToString & ".Name"
            Dim SourceString As LanguageString = Nothing

            If (Me.Strings.TryGetValue(StringKey, SourceString)) Then
                Result = SourceString.Text
            End If
        End If

        Return Result
    End Function

#Region " Qualifiers "

    ''' <summary>
    ''' Shared by all Language instances and built once, on the first access to BaseQueryBuilder.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing
    'Weighting of QueryBuilder in derrived classes
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            If (m_QueryBuilder Is Nothing) Then
                'Instantiate
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property

    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        ' Starts from the base class builder, so inherited columns stay, and this adds the table
        ' and the Language columns.
        Dim builder As New QueryBuilder(MyBase.BaseQueryBuilder)
        With builder
            .Table = "MELVAVEL.Languages"

            'Qualifiers
            .Schema.Rows.Add("LanguageId", "ID", ColumnFlags.Searchable Or ColumnFlags.Required)
            .Schema.Rows.Add("LanguageName", "Name")
            .Schema.Rows.Add("LanguageDescription", "Description")
        End With
        'Attributes
        MyClass.BindAttributes(builder)

        Return builder
    End Function

#End Region

#Region " Load/Save Associated Objects "

    Public Overrides Sub LoadAssociatedObjects()
        'Call the base class counterpart
        MyBase.LoadAssociatedObjects()

        'Load Strings
        Me.LoadLanguageStrings()

    End Sub

    Public Sub LoadLanguageStrings()

        ' Reuses the existing dictionary so anyone holding the Strings reference sees the reload.
        If (m_Strings Is Nothing) Then
            m_Strings = New DataObjectDictionary(Of String, LanguageString)
        Else
            m_Strings.Clear(True)
        End If

        m_ObjectStrings = New Dictionary(Of Guid, DataObjectDictionary(Of String, LanguageString))

        ' An unsaved language (empty ID) ends with both dictionaries empty and no query run.
        If (Me.ID <> Guid.Empty) Then
            Dim strSelectQuery As String = String.Empty
            Dim objString As New LanguageString
            Dim strDictionaryKey As String = String.Empty
            Dim args As SqlParameter = Nothing

            'Setup the where clause
            With objString.QueryBuilder
                ' Only rows of this language are selected, using the LanguageString table's
                ' qualified LanguageId column.
                .AppendWhere(.GetQualifiedColumn("LanguageId") & " = @LanguageID")
                args = New SqlParameter("@LanguageID", m_ID)
                strSelectQuery = .GetSelectQuery
            End With

            'Read the data table
            Using objDataTable As DataTable = Me.Connection.ExecuteDataTable(strSelectQuery, args)
                Dim objDataRow As DataRow

                ' Each row becomes one LanguageString that goes into both dictionaries as the same
                ' instance.
                For Each objDataRow In objDataTable.Rows
                    objString = New LanguageString
                    objString.Fill(objDataRow)
                    ' Build the dictionary key
                    strDictionaryKey = objString.ObjectID.ToString & "." & objString.PropertyName

                    ' Add the string to the language dictionary
                    m_Strings.Add(strDictionaryKey, objString)

                    ' If no object dictionary exists..
                    If (Not m_ObjectStrings.ContainsKey(objString.ObjectID)) Then
                        ' Create one
                        m_ObjectStrings.Add(objString.ObjectID, New DataObjectDictionary(Of String, LanguageString))
                    End If

                    ' Add the translated strings to the object specific dictionary
                    m_ObjectStrings.Item(objString.ObjectID).Add(objString.PropertyName, objString)
                Next
            End Using
        End If

    End Sub

    Public Overrides Sub SaveAssociatedObjects()
        'Call the base class counterpart
        MyBase.SaveAssociatedObjects()

        'Save Strings
        Me.SaveLanguageStrings()

    End Sub

    Public Sub SaveLanguageStrings()
        If (m_Strings IsNot Nothing) Then
            ' Strings that were never loaded are not saved, which also avoids the database read
            ' that Strings would trigger; this language's ID is passed along with them.
            Me.m_Strings.Save(Me.ID, True)
        End If
    End Sub

#End Region

    Private Function GetSiteCount(ByVal strLanguageID As String) As Integer
        ' Create new parameter list and string builder
        Dim builder As New StringBuilder
        Dim args As New List(Of SqlParameter)

        ' Defend and initialize with a default value of 0
        Dim intCount As Integer = 0

        ' build the arg list
        args.Add(New SqlParameter("@ConceptID", Me.ConceptID))
        ' The language filter comes from the argument, while the concept filter comes from this
        ' object.
        args.Add(New SqlParameter("@LanguageID", strLanguageID))

        ' Append the string to be executed
        builder.Append("SELECT COUNT([MELVAVEL.Sites].SiteId) ")
        ' Concepts joins to Sites by ConceptId and Sites to Sites.Languages by SiteId, so each
        ' counted site belongs to the concept and subscribes to the language; no match gives a
        ' count of 0.
        builder.Append("FROM [MELVAVEL.Concepts] ")
        builder.Append("INNER JOIN [MELVAVEL.Sites] ON [MELVAVEL.Concepts].ConceptId = [MELVAVEL.Sites].ConceptId ")
        builder.Append("INNER JOIN [MELVAVEL.Sites.Languages] ON [MELVAVEL.Sites].SiteId = [MELVAVEL.Sites.Languages].SiteId ")
        builder.Append("WHERE [MELVAVEL.Concepts].ConceptId = @ConceptID ")
        builder.Append("AND [MELVAVEL.Sites.Languages].LanguageId = @LanguageID ")

        ' Execute
        intCount = CInt(Me.Connection.ExecuteScalar(builder.AppendLine.ToString(), args.ToArray))

        ' Return the value
        Return intCount
    End Function

    ''' <summary>Loads all sites associated with this langage</summary>
    Private Sub LoadSites()

        ' Reuses the existing list when one exists, so outside references see the reload.
        If (m_Sites Is Nothing) Then
            m_Sites = New NamedTimestampedObjectList(Of Site)
        Else
            m_Sites.Clear(True)
        End If

        ' An unsaved language gets an empty list with no query.
        If (Me.ID <> Guid.Empty) Then
            Dim strSelectQuery As String = String.Empty
            Dim objSite As New Site
            Dim objQueryBuilder As QueryBuilder = objSite.QueryBuilder
            Dim args As SqlParameter = Nothing

            With objQueryBuilder
                'Setup the join
                Dim strJoin As New StringBuilder
                ' The join condition uses the Site builder's qualified SiteId column, limiting the
                ' select to sites with a row in Sites.Languages.
                strJoin.Append(" INNER JOIN [MELVAVEL.Sites.Languages] ON [MELVAVEL.Sites.Languages].SiteID = ")
                strJoin.Append(.GetQualifiedColumn("SiteId"))
                .AppendJoin(strJoin.ToString)

                ' Filters by this language's own ID, unlike GetSiteCount, which takes the language
                ' ID as an argument.
                .AppendWhere("[MELVAVEL.Sites.Languages].LanguageId = @LanguageId")
                args = New SqlParameter("@LanguageId", Me.ID)

                strSelectQuery = .GetSelectQuery
            End With
            'Read the data table
            Using objDataTable As DataTable = Me.Connection.ExecuteDataTable(strSelectQuery, args)
                For Each DataRow As DataRow In objDataTable.Rows
                    objSite = New Site
                    objSite.Fill(DataRow)
                    m_Sites.Add(objSite)
                Next
            End Using
        End If

    End Sub

#Region " Delete Queries "

    Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
        Dim objInfo As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)
        Dim objQuery As New QueryInfo

        ' ParameterSuffix is added to the parameter name, so suffix "2" gives @LanguageId2 and
        ' several delete batches can be combined without name clashes.
        objQuery.Queries.Add("DELETE FROM [MELVAVEL.Languages.Strings] WHERE LanguageId = @LanguageId" & ParameterSuffix)

        'do not change the order
        objQuery.Append(objInfo)

        ' The strings delete sits first, ahead of every base query.
        Return objQuery
    End Function

#End Region

    Public Overrides Sub OnDeleted()
        MyBase.OnDeleted()
        ' Only m_Strings is reset; ObjectStrings still reloads because its getter also checks
        ' m_Strings.
        Me.m_Strings = Nothing
    End Sub

    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim Builder As New System.Text.StringBuilder
        Dim strIndent As String = String.Empty

        If (Indent > 0) Then
            strIndent = strIndent.PadLeft(Indent)
        End If

        'Dump Base
        Builder.Append(MyBase.DumpObject(Indent))
        ' Reading Strings below may load them from the database if they were not loaded yet.
        Builder.AppendLine("")

        'Dump Strings
        Builder.Append(Me.Strings.Dump("Strings:", Indent + 4))

        Return Builder.ToString
    End Function

End Class
