Imports System.ComponentModel
Imports TorreTo.Data
Imports System.Text
Imports System.Data.SqlClient

''' <summary>
''' A button placed at a row and column of a screen, optionally within a screen tier. It refers
''' to a Button, owns its own ButtonProperties record, and keeps per-language Name and
''' Description strings keyed by this placement's ID.
''' </summary>
Public Class ScreenButton
    Inherits NamedObject

    Private m_ScreenID As Guid = Guid.Empty
    ''' <summary>The ID of the screen this button position belongs to</summary>
    <Browsable(True), Category("Default"), Description("ID of the screen this button position belongs to")>
    <DataObjectListParentId()>
    <DataFieldBinding("ScreenId")>
    Public Property ScreenID() As Guid
        Get
            Return m_ScreenID
        End Get
        Set(ByVal value As Guid)
            m_ScreenID = value
        End Set
    End Property

    Private m_ScreenTierID As Guid = Guid.Empty

    <Category("Default"), Browsable(True), DataFieldBinding("ScreenTierId"), Description("ID of Screen Tier")>
    Public Property ScreenTierID As Guid
        Get
            Return m_ScreenTierID
        End Get
        Set(value As Guid)
            m_ScreenTierID = value
        End Set
    End Property


    Private m_Row As Integer = 0
    ''' <summary>The row position of the button</summary>
    <Browsable(True), Category("Default"), Description("Row position of the button")>
    <DataFieldBinding("ScreenLayoutRow")>
    Public Property Row() As Integer
        Get
            Return m_Row
        End Get
        Set(ByVal value As Integer)
            m_Row = value
        End Set
    End Property

    Private m_Column As Integer = 0
    ''' <summary>The column position of the button</summary>
    <Browsable(True), Category("Default"), Description("Column position of the button")>
    <DataFieldBinding("ScreenLayoutColumn")>
    Public Property Column() As Integer
        Get
            Return m_Column
        End Get
        Set(ByVal value As Integer)
            m_Column = value
        End Set
    End Property

    ''' <summary>
    ''' Only the button's ID is stored with the placement. The Button object is built from that
    ''' ID and is loaded only when the Button property is first read.
    ''' </summary>
    Private m_Button As Button
    <Browsable(True), Category("Default"), Description("ID of the button associated with this location")>
    <DataFieldBinding("ButtonId")>
    Public Property ButtonID As Guid
        Get
            If m_Button Is Nothing Then Return Guid.Empty
            Return m_Button.ID
        End Get
        Set(value As Guid)
            ' Setting the same ID keeps the current instance and anything it has loaded. Any
            ' other value, Guid.Empty included, replaces it with a new unloaded Button that
            ' carries only the ID.
            If Not m_Button Is Nothing Then
                If m_Button.ID = value Then Return
            End If

            m_Button = New Button
            m_Button.ID = value
        End Set
    End Property

    <Browsable(True), Category("Default"), Description("ID of the button associated with this location")>
    Public Property Button() As Button
        Get

            If Not m_Button Is Nothing Then
                ' An unloaded button with a non-empty ID is loaded on first read. An empty ID
                ' is returned as it is, unloaded.
                If Not m_Button.IsLoaded AndAlso m_Button.ID <> Guid.Empty Then
                    m_Button.Load(False)
                End If
            End If

            Return m_Button
        End Get
        Set(ByVal value As Button)
            m_Button = value
        End Set
    End Property

    Private m_ButtonProperties As ButtonProperties = Nothing

    <Browsable(True), Category("Default"), DataFieldBinding("ButtonPropertiesId"), Description("ID of the Button Properties record")>
    Public Property ButtonPropertiesID As Guid
        Get
            If m_ButtonProperties Is Nothing Then Return Guid.Empty

            Return m_ButtonProperties.ID
        End Get
        Set(value As Guid)
            ' Same rule as ButtonID: an equal ID keeps the instance, and a different one
            ' replaces it with an unloaded ButtonProperties.
            If Not m_ButtonProperties Is Nothing Then
                If m_ButtonProperties.ID = value Then Return
            End If

            m_ButtonProperties = New ButtonProperties
            m_ButtonProperties.ID = value
        End Set
    End Property

    ''' <summary>Contains the tierable button properties</summary>
    <Browsable(True), Category("Default"), Description("Contains the tierable button properties")>
    Public Property ButtonProperties As ButtonProperties
        Get
            If m_ButtonProperties Is Nothing Then Return Nothing
            ' Loaded on first read when the ID is not empty. Nothing is returned when no
            ' properties object is attached.
            If Not m_ButtonProperties.IsLoaded AndAlso m_ButtonProperties.ID <> Guid.Empty Then m_ButtonProperties.Load(False)
            Return m_ButtonProperties
        End Get
        Set(value As ButtonProperties)
            m_ButtonProperties = value
        End Set
    End Property

    Private m_LanguageStrings As Dictionary(Of Guid, Dictionary(Of String, String)) = Nothing

    ''' <summary>
    ''' A dictionary of Language.UniqueID to a dictionary of key strings and language-specific strings for
    ''' this object.
    ''' </summary>
    ''' <remarks> Accessing this property will cause all strings for this object to be loaded from 
    ''' the database if they aren't already </remarks>
    <Browsable(True), Category("Default"), Description("Description")>
    Public ReadOnly Property LanguageStrings() As Dictionary(Of Guid, Dictionary(Of String, String))
        Get
            ' Only the first read loads from the database. Later reads return the cached
            ' dictionary until LoadLanguageStrings is called again.
            If m_LanguageStrings Is Nothing Then LoadLanguageStrings()
            Return m_LanguageStrings
        End Get
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal UniqueID As System.Guid)
        MyBase.New(UniqueID)
    End Sub
    Public Sub New(ByVal SourceObject As ScreenButton)
        MyBase.New()
        Me.Copy(SourceObject)
    End Sub

    ''' <summary>
    ''' The placement gets its own new ButtonProperties instance built from the button's
    ''' properties, rather than a reference to the button's Properties object.
    ''' </summary>
    Public Sub New(ByVal SourceButton As Button)
        With SourceButton
            ButtonID = .ID
            ButtonProperties = New ButtonProperties(.Properties)
            Name = .Name
        End With
    End Sub

    Public Sub New(ByVal SourceButton As Button, ByVal Tier As ScreenTier)
        Me.New(SourceButton)
        ScreenTierID = Tier.ID
    End Sub

    Public Overrides Function ToString() As String
        Return MyBase.Name
    End Function

    Public Shadows Sub Copy(ByVal SourceObject As ScreenButton, Optional ByVal CopyAll As Boolean = True)
        MyBase.Copy(SourceObject, CopyAll)
        With SourceObject
            Me.Name = .Name
            Me.ButtonID = .ButtonID
            Me.ButtonProperties = New ButtonProperties(.ButtonProperties)
            Me.Column = .Column
            Me.Row = .Row
            Me.ScreenID = .ScreenID
            Me.ScreenTierID = .ScreenTierID
        End With
    End Sub

    ''' <summary>
    ''' Shared by every ScreenButton. It is built once on first use and reused after that.
    ''' </summary>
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
    ''' Creates and returns an instance of this object's QueryBuilder
    ''' </summary>
    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        Dim qbuilder As QueryBuilder = New QueryBuilder(MyBase.BaseQueryBuilder)
        With qbuilder
            .Table = "MELVAVEL.Screens.Layouts"
            ' ID and Name are mapped here by hand. The other stored properties name their
            ' columns through DataFieldBinding attributes.
            .Schema.Rows.Add("ScreenLayoutId", "ID", ColumnFlags.ReadOnly)
            .Schema.Rows.Add("ScreenLayoutName", "Name")
            BindAttributes(qbuilder)
        End With

        Return qbuilder
    End Function

    Public Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
        Dim saved = True

        ' The properties record is saved before the placement so the placement's
        ' ButtonPropertiesId refers to a stored record. If that save fails, the placement is
        ' not saved.
        If Not m_ButtonProperties Is Nothing Then saved = DirectCast(m_ButtonProperties, UniqueTimestampedObject).Save(True)

        If saved Then saved = MyBase.Save(SaveAll)

        Return saved
    End Function

    ''' <summary>
    ''' Performs additional load logic on associated objects owned by this object
    ''' </summary>
    Public Overrides Sub LoadAssociatedObjects()
        MyBase.LoadAssociatedObjects()

        LoadLanguageStrings()
    End Sub

    ''' <summary>
    ''' Load all language string values related to this object
    ''' </summary>
    Public Sub LoadLanguageStrings()
        ' The same dictionary is emptied and refilled, so any unsaved edits are lost on
        ' reload. For an object with an empty ID it stays empty.
        If m_LanguageStrings Is Nothing Then m_LanguageStrings = New Dictionary(Of Guid, Dictionary(Of String, String))

        m_LanguageStrings.Clear()

        If Me.ID = Guid.Empty Then Return

        ' Load Languages that are available for the concept
        For Each lang As Language In Button.Concept.Languages
            If Not lang.IsDefault Then
                m_LanguageStrings.Add(lang.ID, New Dictionary(Of String, String))
                ' Strings are looked up by this placement's ID, not the button's, so each
                ' placement has its own labels.
                m_LanguageStrings(lang.ID).Add("Name", lang.GetString(ID, "Name"))
                m_LanguageStrings(lang.ID).Add("Description", lang.GetString(ID, "Description"))
            End If
        Next
    End Sub


    ''' <summary>Saves any object owned by this object</summary>
    Public Overrides Sub SaveAssociatedObjects()
        MyBase.SaveAssociatedObjects()

        Me.SaveLanguageStrings()
    End Sub

    ''' <summary>Saves all language string values</summary>
    Public Sub SaveLanguageStrings()
        ' Nothing means the strings were never loaded, so the stored strings are left
        ' untouched rather than deleted.
        If m_LanguageStrings Is Nothing Then Return

        ' Delete all language strings associated with this object
        Me.DeleteLanguageStrings()

        ' Every stored string is deleted first and only non-empty texts are written back, so
        ' clearing a text removes it. Each language entry must hold both "Name" and
        ' "Description" keys, or the lookup throws.
        For Each locale As Guid In m_LanguageStrings.Keys
            Using lstr As New LanguageString(Me.ID, locale, "Name", m_LanguageStrings(locale)("Name"))
                If lstr.Text.Length > 0 Then lstr.Save(True)
            End Using
            Using lstr As New LanguageString(Me.ID, locale, "Description", m_LanguageStrings(locale)("Description"))
                If lstr.Text.Length > 0 Then lstr.Save(True)
            End Using
        Next
    End Sub

    ''' <summary>
    ''' Returns the object's delete query as a QueryInfo
    ''' </summary>
    Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
        ' Queries run in the order added: coupon qualifier rows, then the placement and its
        ' parent-ID records, then the properties record.
        Dim q As New QueryInfo

        ' Delete related Buttons Qualifier information
        q.Queries.Add("DELETE FROM [MELVAVEL.Coupons.Qualifiers.Buttons] WHERE ButtonId = @ScreenLayoutId" & ParameterSuffix)

        ' delete the base object from the MELVAVEL database along
        ' with any DataObjectList parent id records
        q.Append(MyBase.GetDeleteQueryInfo(ParameterSuffix))

        ' The "BP" prefix keeps the properties' parameter names apart from the placement's in
        ' the same QueryInfo, so a suffix of "1" becomes "BP1". Reading ButtonProperties here
        ' may load it first.
        If Not Me.ButtonProperties Is Nothing Then
            Dim qi = Me.ButtonProperties.GetDeleteQueryInfo("BP" & ParameterSuffix)
            q.Append(qi)
        End If

        Return q
    End Function


    ''' <summary>
    ''' Performs additional delete logic on associated objects owned by this object
    ''' </summary>
    Public Overrides Sub DeleteAssociatedObjects()
        MyBase.DeleteAssociatedObjects()

        Me.DeleteLanguageStrings()
    End Sub

    ''' <summary>
    '''  Deletes language strings associated with this object
    ''' </summary>
    Public Sub DeleteLanguageStrings()
        ' Does nothing unless the strings were loaded, either through LanguageStrings or
        ' LoadLanguageStrings.
        If m_LanguageStrings Is Nothing Then Return

        Dim sqlQueries As New List(Of String)
        Dim sqlParams As New List(Of SqlParameter)

        If Me.ID <> Guid.Empty Then
            'Delete all language string data that may be related to this object
            sqlQueries.Add("DELETE FROM [MELVAVEL.Languages.Strings] Where ObjectId=@ObjectId")
            sqlParams.Add(New SqlParameter("@ObjectId", Me.ID))
            ' Runs in its own transaction, separate from the object's delete queries.
            Connection.ExecuteTransaction(sqlQueries, sqlParams.ToArray)
        End If
    End Sub

    ''' <summary>
    ''' Deletes all of this object's associated object and then
    ''' calls the default object-specific delete logic to delete itself from the database
    ''' as well as any DataObjectList parent id records
    ''' </summary>
    Public Overrides Function Delete(Optional ByVal DeleteAll As Boolean = True) As Boolean
        ' A never-saved object has nothing stored, so False is returned without touching the
        ' database.
        If Me.IsNew Then Return False

        ' Delete all associated objects owned by this object
        If DeleteAll Then DeleteAssociatedObjects()

        'Now call the default object delete Sub to delete the object itself from the database
        Return MyBase.Delete(DeleteAll)
    End Function

    ''' <summary>
    ''' Overrides the default dump function to provide additional information about 
    ''' a screenbutton object assigned to the current screen
    ''' </summary>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim DumpString As New StringBuilder
        Dim strIndent = String.Empty
        If Indent > 0 Then strIndent = strIndent.PadLeft(Indent)

        DumpString.Append(MyBase.DumpObject(Indent))

        If Not Me.ButtonProperties Is Nothing Then
            DumpString.Append(Me.ButtonProperties.DumpObject(Indent))
        End If

        Return DumpString.ToString

    End Function

End Class
