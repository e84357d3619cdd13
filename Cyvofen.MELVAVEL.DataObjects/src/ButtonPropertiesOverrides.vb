' Three per-site override records for a button property: a prep category, a prep sequence, and a
' modifier button type. Each record is keyed by a ButtonPropertyId and SiteId pair and holds one
' override value. Each class builds its own shared query builder once, on first use, which maps
' its three columns to its own table. Copy copies both keys and the value, and always marks the
' target as updated. The two prep classes also hold a related object that is loaded from its ID
' the first time it is read.
Imports System.ComponentModel
Imports System.Text
Imports TorreTo.Data

''' <summary>
''' Per-site override of a button property's prep category, stored in
''' MELVAVEL.ButtonProperty.Overrides.PrepCategory. Both ButtonPropertyId and SiteId are marked as
''' list parent ids.
''' </summary>
Public Class ButtonPropertiesPrepCategoryOverride
    Inherits SettingObject

    ''' <summary>
    ''' Leaves every ID as Guid.Empty and PrepCategory as Nothing until the caller sets them.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Only the site is set; ButtonPropertyId and PrepCategoryId stay Guid.Empty.
    ''' </summary>
    Public Sub New(ByVal pSiteId As Guid)
        m_SiteId = pSiteId
    End Sub

    Public Sub New(ByVal pButtonPropertyId As Guid, ByVal pSiteId As Guid)
        m_ButtonPropertyId = pButtonPropertyId
        m_SiteId = pSiteId
    End Sub

    ''' <summary>
    ''' Sets only the IDs. The PrepCategory object is not created from pPrepCategoryId, so the
    ''' PrepCategory property still returns Nothing until it is assigned.
    ''' </summary>
    Public Sub New(ByVal pButtonPropertyId As Guid, ByVal pSiteId As Guid, ByVal pPrepCategoryId As Guid)
        m_ButtonPropertyId = pButtonPropertyId
        m_SiteId = pSiteId
        m_PrepCategoryId = pPrepCategoryId
    End Sub

    ''' <summary>
    ''' Goes through Copy, so the new object starts with IsUpdated = True, and reading the source's
    ''' PrepCategory may trigger a load.
    ''' </summary>
    Public Sub New(ByVal SourceButtonPrepCategory As ButtonPropertiesPrepCategoryOverride)
        Copy(SourceButtonPrepCategory)
    End Sub


    Private m_ButtonPropertyId As Guid = Guid.Empty
    <Category("Default"), Browsable(True), Description("Id of ButtonProperty override PrepCategoryId base on SiteId"), DataObjectListParentId()> _
    Public Property ButtonPropertyId As Guid
        Get
            Return m_ButtonPropertyId
        End Get
        Set(ByVal value As Guid)
            m_ButtonPropertyId = value
        End Set
    End Property

    Private m_SiteId As Guid = Guid.Empty
    <Category("Default"), Browsable(True), Description("Id of Site override PrepCategoryId base on ButtonPropertyId"), DataObjectListParentId()> _
    Public Property SiteId As Guid
        Get
            Return m_SiteId
        End Get
        Set(ByVal value As Guid)
            m_SiteId = value
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from m_PrepCategory: setting this ID does not change the PrepCategory object, and
    ''' assigning the object does not change this ID.
    ''' </summary>
    Private m_PrepCategoryId As Guid = Guid.Empty
    <Category("Default"), Browsable(True), Description("Override PrepCategoryId")> _
    Public Property PrepCategoryId As Guid
        Get
            Return m_PrepCategoryId
        End Get
        Set(ByVal value As Guid)
            m_PrepCategoryId = value
        End Set
    End Property

    Private m_PrepCategory As PrepCategory = Nothing
    <Category("Default"), Browsable(True), Description("Prep Category")> _
    Public Property PrepCategory As PrepCategory
        Get
            ' A load runs only when an object has been assigned, is not yet loaded, and has a
            ' non-empty ID. If the field is Nothing, Nothing is returned. An object whose ID is
            ' Guid.Empty is returned unloaded.
            If (Not m_PrepCategory Is Nothing) AndAlso (Not m_PrepCategory.IsLoaded) AndAlso (m_PrepCategory.ID <> Guid.Empty) Then m_PrepCategory.Load()

            Return m_PrepCategory
        End Get
        Set(ByVal value As PrepCategory)
            m_PrepCategory = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing in this class reads this flag. Copy sets it to True, and otherwise only callers
    ''' change it.
    ''' </summary>
    Private m_IsUpdated As Boolean = False
    <Category("Default"), Browsable(True), Description("Is Row updated")> _
    Public Property IsUpdated As Boolean
        Get
            Return m_IsUpdated
        End Get
        Set(ByVal value As Boolean)
            m_IsUpdated = value
        End Set
    End Property

    ''' <summary>
    ''' The base copy runs first, then this class's fields. If the source is Nothing, only the base
    ''' call runs and the fields here keep their values.
    ''' </summary>
    Public Overloads Sub Copy(ByVal SourceButtonPrepCategory As ButtonPropertiesPrepCategoryOverride, Optional ByVal CopyAll As Boolean = True)
        MyBase.Copy(SourceButtonPrepCategory, CopyAll)
        If Not SourceButtonPrepCategory Is Nothing Then
            With SourceButtonPrepCategory
                m_ButtonPropertyId = .ButtonPropertyId
                m_SiteId = .SiteId
                m_PrepCategoryId = .PrepCategoryId
                ' Set to True whatever the source's own IsUpdated value is, so a copied record
                ' always counts as updated.
                IsUpdated = True
                ' Reading .PrepCategory can load the source's object from the database. The same
                ' object reference is then held by both records.
                m_PrepCategory = .PrepCategory
            End With
        End If
    End Sub

    ''' <summary>
    ''' Shared, so one builder serves every instance of this class. It is created on the first read
    ''' of BaseQueryBuilder and reused after that. Each of the three classes has its own field.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property
    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        ' Starts from the base class's builder, then adds this table and its three columns on top.
        Dim qb As New QueryBuilder(MyBase.BaseQueryBuilder)

        With qb
            .Table = "MELVAVEL.ButtonProperty.Overrides.PrepCategory"
            ' Each row maps a column name to the property of the same name and uses the same three
            ' flags.
            .Schema.Rows.Add("ButtonPropertyId", "ButtonPropertyId", ColumnFlags.Clean Or ColumnFlags.Filtered Or ColumnFlags.Searched)
            .Schema.Rows.Add("SiteId", "SiteId", ColumnFlags.Clean Or ColumnFlags.Filtered Or ColumnFlags.Searched)
            .Schema.Rows.Add("PrepCategoryId", "PrepCategoryId", ColumnFlags.Clean Or ColumnFlags.Filtered Or ColumnFlags.Searched)
            ' Runs only after the table name and schema rows are in place.
            BindAttributes(qb)
        End With

        Return qb
    End Function

    ''' <summary>
    ''' The base class dump comes first, using the same indent. Then one line is added for each ID.
    ''' PrepCategory and IsUpdated are not printed.
    ''' </summary>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String

        'Create a stringbuilder to append info to
        Dim sb As New StringBuilder()

        'Get an indent if neccesary
        Dim strIndent As String = String.Empty
        ' PadLeft on an empty string gives a string of Indent spaces; for example, Indent = 4
        ' gives four spaces. An Indent of zero or less leaves no prefix.
        If Indent > 0 Then strIndent = strIndent.PadLeft(Indent)

        'Dump the contents of the base class
        sb.Append(MyBase.DumpObject(Indent))

        'Dump the values of this object
        sb.AppendLine(strIndent & "ButtonPropertyId: " & ButtonPropertyId.ToString())
        sb.AppendLine(strIndent & "SiteId: " & SiteId.ToString())
        sb.AppendLine(strIndent & "PrepCategoryId: " & PrepCategoryId.ToString())

        'Return the result as a string
        Return sb.ToString

    End Function

End Class

''' <summary>
''' Per-site override of a button property's prep sequence, stored in
''' MELVAVEL.ButtonProperty.Overrides.PrepSequence. It has the same shape and rules as the prep
''' category override.
''' </summary>
Public Class ButtonPropertiesPrepSequenceOverride
    Inherits SettingObject

    Public Sub New()

    End Sub

    Public Sub New(ByVal pSiteId As Guid)
        m_SiteId = pSiteId
    End Sub

    Public Sub New(ByVal pButtonPropertyId As Guid, ByVal pSiteId As Guid)
        m_ButtonPropertyId = pButtonPropertyId
        m_SiteId = pSiteId
    End Sub

    ''' <summary>
    ''' Like the category class, this sets only IDs. The PrepSequence object stays Nothing until it
    ''' is assigned.
    ''' </summary>
    Public Sub New(ByVal pButtonPropertyId As Guid, ByVal pSiteId As Guid, ByVal pPrepSequenceId As Guid)
        m_ButtonPropertyId = pButtonPropertyId
        m_SiteId = pSiteId
        m_PrepSequenceId = pPrepSequenceId
    End Sub

    Public Sub New(ByVal SourceButtonPrepSequence As ButtonPropertiesPrepSequenceOverride)
        Copy(SourceButtonPrepSequence)
    End Sub


    Private m_ButtonPropertyId As Guid = Guid.Empty
    <Category("Default"), Browsable(True), Description("Id of ButtonProperty override PrepSequenceId base on SiteId"), DataObjectListParentId()> _
    Public Property ButtonPropertyId As Guid
        Get
            Return m_ButtonPropertyId
        End Get
        Set(ByVal value As Guid)
            m_ButtonPropertyId = value
        End Set
    End Property

    Private m_SiteId As Guid = Guid.Empty
    <Category("Default"), Browsable(True), Description("Id of Site override PrepSequenceId base on ButtonPropertyId"), DataObjectListParentId()> _
    Public Property SiteId As Guid
        Get
            Return m_SiteId
        End Get
        Set(ByVal value As Guid)
            m_SiteId = value
        End Set
    End Property

    Private m_PrepSequenceId As Guid = Guid.Empty
    <Category("Default"), Browsable(True), Description("Override PrepSequenceId")> _
    Public Property PrepSequenceId As Guid
        Get
            Return m_PrepSequenceId
        End Get
        Set(ByVal value As Guid)
            m_PrepSequenceId = value
        End Set
    End Property

    Private m_PrepSequence As PrepSequence = Nothing
    <Category("Default"), Browsable(True), Description("Prep Sequence")> _
    Public Property PrepSequence As PrepSequence
        Get
            ' Loads only a non-null, unloaded sequence with a non-empty ID. Otherwise the field is
            ' returned as it is.
            If (Not m_PrepSequence Is Nothing) AndAlso (Not m_PrepSequence.IsLoaded) AndAlso (m_PrepSequence.ID <> Guid.Empty) Then m_PrepSequence.Load()

            Return m_PrepSequence
        End Get
        Set(ByVal value As PrepSequence)
            m_PrepSequence = value
        End Set
    End Property

    Private m_IsUpdated As Boolean = False
    <Category("Default"), Browsable(True), Description("Is Row updated")> _
    Public Property IsUpdated As Boolean
        Get
            Return m_IsUpdated
        End Get
        Set(ByVal value As Boolean)
            m_IsUpdated = value
        End Set
    End Property

    Public Overloads Sub Copy(ByVal SourceButtonPrepSequence As ButtonPropertiesPrepSequenceOverride, Optional ByVal CopyAll As Boolean = True)
        MyBase.Copy(SourceButtonPrepSequence, CopyAll)
        If Not SourceButtonPrepSequence Is Nothing Then
            With SourceButtonPrepSequence
                m_ButtonPropertyId = .ButtonPropertyId
                m_SiteId = .SiteId
                m_PrepSequenceId = .PrepSequenceId
                ' Always True after a copy, whatever the source's flag is.
                IsUpdated = True
                ' Reading the source's PrepSequence may load it, and the resulting object is then
                ' shared by both records.
                m_PrepSequence = .PrepSequence
            End With
        End If
    End Sub

    ''' <summary>
    ''' Separate from the shared builder in the other two classes, because each class declares its
    ''' own Shared field.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property
    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        Dim qb As New QueryBuilder(MyBase.BaseQueryBuilder)

        With qb
            .Table = "MELVAVEL.ButtonProperty.Overrides.PrepSequence"
            .Schema.Rows.Add("ButtonPropertyId", "ButtonPropertyId", ColumnFlags.Clean Or ColumnFlags.Filtered Or ColumnFlags.Searched)
            .Schema.Rows.Add("SiteId", "SiteId", ColumnFlags.Clean Or ColumnFlags.Filtered Or ColumnFlags.Searched)
            .Schema.Rows.Add("PrepSequenceId", "PrepSequenceId", ColumnFlags.Clean Or ColumnFlags.Filtered Or ColumnFlags.Searched)
            BindAttributes(qb)
        End With

        Return qb
    End Function

    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String

        'Create a stringbuilder to append info to
        Dim sb As New StringBuilder()

        'Get an indent if neccesary
        Dim strIndent As String = String.Empty
        ' Indent 2 gives two leading spaces. Zero or a negative value adds none.
        If Indent > 0 Then strIndent = strIndent.PadLeft(Indent)

        'Dump the contents of the base class
        sb.Append(MyBase.DumpObject(Indent))

        'Dump the values of this object
        sb.AppendLine(strIndent & "ButtonPropertyId: " & ButtonPropertyId.ToString())
        sb.AppendLine(strIndent & "SiteId: " & SiteId.ToString())
        sb.AppendLine(strIndent & "PrepSequenceId: " & PrepSequenceId.ToString())

        'Return the result as a string
        Return sb.ToString

    End Function

End Class

''' <summary>
''' Per-site override of a button property's modifier button type, stored in
''' MELVAVEL.ButtonProperty.Overrides.ButtonModifierType. This class has no lazily loaded object and
''' no DumpObject override.
''' </summary>
Public Class ButtonPropertiesButtonModifierTypeOverride
    Inherits SettingObject

    Public Sub New()

    End Sub

    Public Sub New(ByVal pSiteId As Guid)
        m_SiteId = pSiteId
    End Sub

    Public Sub New(ByVal pButtonPropertyId As Guid, ByVal pSiteId As Guid)
        m_ButtonPropertyId = pButtonPropertyId
        m_SiteId = pSiteId
    End Sub

    ''' <summary>
    ''' The Integer is stored into the enum-typed field with no check that it matches a defined
    ''' ModifierButtonTypes member.
    ''' </summary>
    Public Sub New(ByVal pButtonPropertyId As Guid, ByVal pSiteId As Guid, ByVal pButtonModifierType As Integer)
        m_ButtonPropertyId = pButtonPropertyId
        m_SiteId = pSiteId
        m_ButtonModifierType = pButtonModifierType
    End Sub

    Public Sub New(ByVal SourceButtonButtonModifierType As ButtonPropertiesButtonModifierTypeOverride)
        Copy(SourceButtonButtonModifierType)
    End Sub


    Private m_ButtonPropertyId As Guid = Guid.Empty
    <Category("Default"), Browsable(True), Description("Id of ButtonProperty override Modifier Type base on SiteId"), DataObjectListParentId()> _
    Public Property ButtonPropertyId As Guid
        Get
            Return m_ButtonPropertyId
        End Get
        Set(ByVal value As Guid)
            m_ButtonPropertyId = value
        End Set
    End Property

    Private m_SiteId As Guid = Guid.Empty
    <Category("Default"), Browsable(True), Description("Id of Site override Modifier Type base on ButtonPropertyId"), DataObjectListParentId()> _
    Public Property SiteId As Guid
        Get
            Return m_SiteId
        End Get
        Set(ByVal value As Guid)
            m_SiteId = value
        End Set
    End Property

    ''' <summary>
    ''' Until it is set, the value is Normal rather than the enum's zero default.
    ''' </summary>
    Private m_ButtonModifierType As ButtonProperties.ModifierButtonTypes = ButtonProperties.ModifierButtonTypes.Normal
    <Category("Default"), Browsable(True), Description("Modifier Type")> _
    Public Property ButtonModifierType As ButtonProperties.ModifierButtonTypes
        Get
            Return m_ButtonModifierType
        End Get
        Set(ByVal value As ButtonProperties.ModifierButtonTypes)
            m_ButtonModifierType = value
        End Set
    End Property

    Private m_IsUpdated As Boolean = False
    <Category("Default"), Browsable(True), Description("Is Row updated")> _
    Public Property IsUpdated As Boolean
        Get
            Return m_IsUpdated
        End Get
        Set(ByVal value As Boolean)
            m_IsUpdated = value
        End Set
    End Property

    Public Overloads Sub Copy(ByVal SourceButtonButtonModifierType As ButtonPropertiesButtonModifierTypeOverride, Optional ByVal CopyAll As Boolean = True)
        MyBase.Copy(SourceButtonButtonModifierType, CopyAll)
        If Not SourceButtonButtonModifierType Is Nothing Then
            With SourceButtonButtonModifierType
                m_ButtonPropertyId = .ButtonPropertyId
                m_SiteId = .SiteId
                ' Only a value copy; unlike the prep classes, there is no related object to load
                ' or share.
                m_ButtonModifierType = .ButtonModifierType
                IsUpdated = True
            End With
        End If
    End Sub

    Private Shared m_QueryBuilder As QueryBuilder = Nothing
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property
    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        Dim qb As New QueryBuilder(MyBase.BaseQueryBuilder)

        With qb
            .Table = "MELVAVEL.ButtonProperty.Overrides.ButtonModifierType"
            .Schema.Rows.Add("ButtonPropertyId", "ButtonPropertyId", ColumnFlags.Clean Or ColumnFlags.Filtered Or ColumnFlags.Searched)
            .Schema.Rows.Add("SiteId", "SiteId", ColumnFlags.Clean Or ColumnFlags.Filtered Or ColumnFlags.Searched)
            ' Stores the enum under the ButtonModifierType column, alongside the two key columns.
            .Schema.Rows.Add("ButtonModifierType", "ButtonModifierType", ColumnFlags.Clean Or ColumnFlags.Filtered Or ColumnFlags.Searched)
            BindAttributes(qb)
        End With

        Return qb
    End Function

End Class
