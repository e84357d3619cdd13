' Represents an older button-modifier record stored in the MELVAVEL.Buttons.Modifiers table,
' together with the screen buttons linked to it through the MELVAVEL.Buttons.ModifierButtons
' table. Both related objects load lazily. Buttons queries the link table on first access. Group
' loads its ModifierGroup only when it holds a non-empty ID that is not yet loaded. Saving goes
' through SaveAssociatedObjects, which replaces every link row for this modifier with the
' in-memory list. Because Obsolete is applied with its error flag set, any code that references
' the class fails to compile.
Imports System.Text
Imports System.ComponentModel
Imports TorreTo.Data

''' <summary>
''' This Object is obsolete.  Modifiers are now handled through the 
''' ModifierGroup objects
''' </summary>
<Obsolete("Please use the Modifier Object now.", True)> _
Public Class ButtonModifier

    Inherits NamedTimestampedObject

#Region " Constructors "

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal UniqueID As Guid)
        MyBase.New(UniqueID)
    End Sub

    ''' <summary>
    ''' The integer is assigned straight into the ModifierTypes property, so 2 becomes
    ''' MaySelectOnlyOne. An integer outside 0 to 4 is kept as an unnamed enum value, because the
    ''' conversion does not check it.
    ''' </summary>
    Public Sub New(ByVal NewModifierSequence As Integer, ByVal NewModifierType As Integer)
        MyBase.new()
        ModifierType = NewModifierType
        SequenceNumber = NewModifierSequence
    End Sub

    ''' <summary>
    ''' CopyAll is passed as True, so the source's linked buttons are copied along with its fields.
    ''' </summary>
    Public Sub New(ByVal SourceObject As Object)
        MyBase.New()
        Me.Copy(SourceObject, True)
    End Sub

#End Region

#Region " Public Members "

    ''' This is the parent ID that we are linking to....
    <DataObjectListParentId()> _
    <Description("ID of the button that these modifiers are associated with")> _
    <Category("Default")> _
    <Browsable(True)> _
    <DataFieldBinding("ButtonId")> _
    Public Property ButtonID() As Guid
        Get
            Return m_ButtonID
        End Get
        Set(ByVal value As Guid)
            m_ButtonID = value
        End Set
    End Property
    Private m_ButtonID As Guid = Guid.Empty

    ''' Modifier Type
    <Description("Modifier Type")> _
    <Category("Default")> _
    <Browsable(True)> _
    <DataFieldBinding("ButtonModifierType")> _
    Public Property ModifierType() As ModifierTypes
        Get
            Return m_ModifierType
        End Get
        Set(ByVal value As ModifierTypes)
            m_ModifierType = value
        End Set
    End Property
    Private m_ModifierType As ModifierTypes = ModifierTypes.MustSelect

    ''' Modifier Sequence
    <Description("Sequence Number")> _
    <Category("Default")> _
    <Browsable(True)> _
    <DataFieldBinding("ButtonModifierSequence")> _
    Public Property SequenceNumber() As Integer
        Get
            Return m_SequenceNumber
        End Get
        Set(ByVal value As Integer)
            m_SequenceNumber = value
        End Set
    End Property
    Private m_SequenceNumber As Integer = 0

    ''' <summary>
    ''' Only the group object is stored. This ID is read from it and written through it, with no
    ''' separate Guid field.
    ''' </summary>
    <DataFieldBinding("ModifierGroupId")> _
    <Browsable(True)> _
    <Description("ID of the Modifier Group associated with this modifier")> _
    <Category("Default")> _
    Public Property ModifierGroupId() As Guid
        Get
            ' Reading the ID before any group has been set gives Guid.Empty.
            If m_ModifierGroup Is Nothing Then
                Return Guid.Empty
            Else
                Return m_ModifierGroup.ID
            End If
        End Get
        Set(ByVal Value As Guid)
            ' Setting the ID the current group already has keeps the existing instance, which may
            ' already be loaded. Any other value replaces it with a fresh, unloaded ModifierGroup
            ' that carries just that ID, and Group loads it on its next read.
            If m_ModifierGroup Is Nothing OrElse m_ModifierGroup.ID <> Value Then
                m_ModifierGroup = New ModifierGroup
                m_ModifierGroup.ID = Value
            End If
        End Set
    End Property

    <Browsable(True)> _
    <Description("ItemID")> _
    <Category("Default")> _
    Public Property Group() As ModifierGroup
        Get
            ' Loading happens at most once per group instance and never for an empty ID. A group
            ' created by setting ModifierGroupId to Guid.Empty is therefore returned unloaded.
            If m_ModifierGroup IsNot Nothing AndAlso Not m_ModifierGroup.IsLoaded AndAlso m_ModifierGroup.ID <> Guid.Empty Then
                m_ModifierGroup.Load(False)
            End If
            Return m_ModifierGroup
        End Get
        Set(ByVal value As ModifierGroup)
            m_ModifierGroup = value
        End Set
    End Property
    Private m_ModifierGroup As ModifierGroup = Nothing
    ''' <summary>
    ''' The first read runs LoadModifierButtons, which always leaves m_Buttons non-null. Later reads
    ''' return the same list without another query.
    ''' </summary>
    Public ReadOnly Property Buttons() As UniqueObjectList(Of ScreenButton)
        Get
            If m_Buttons Is Nothing Then
                LoadModifierButtons()
            End If
            Return m_Buttons
        End Get
    End Property
    Private m_Buttons As UniqueObjectList(Of ScreenButton) = Nothing
    ''' <summary>
    ''' The source is late-bound, so it must expose ButtonID, ModifierGroupId and SequenceNumber,
    ''' plus Buttons when CopyAll is True. A missing member fails at run time. ModifierType is not
    ''' among the copied values.
    ''' </summary>
    Public Sub Copy(ByVal SourceButton As Object, Optional ByVal CopyAll As Boolean = True)

        ' TryCast hands Nothing to the base copy when the source is not a NamedTimestampedObject.
        MyBase.Copy(TryCast(SourceButton, NamedTimestampedObject), CopyAll)

        Dim lobj As Object
        If SourceButton Is Nothing Then Return
        lobj = SourceButton

        With Me
            .ButtonID = lobj.ButtonID
            .ModifierGroupId = lobj.ModifierGroupId
            .SequenceNumber = lobj.SequenceNumber
            If CopyAll Then CopyAssociatedObjects(SourceButton)
        End With

        lobj = Nothing

    End Sub

    Public Sub CopyAssociatedObjects(ByVal SourceButton As Object)
        If SourceButton IsNot Nothing Then CopyButtons(SourceButton)
    End Sub

    ''' <summary>
    ''' Reading Buttons first loads this object's own links from the database if they were never
    ''' loaded. The list is then cleared, and the source's ScreenButton objects are added as they
    ''' are, in the source's order.
    ''' </summary>
    Public Sub CopyButtons(ByVal SourceButton As Object)
        Dim lobj As Object
        If SourceButton IsNot Nothing Then
            lobj = SourceButton
            Buttons.Clear(True)
            For Each lButton As ScreenButton In lobj.Buttons
                Buttons.Add(lButton)
            Next
            lobj = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The builder lives in a Shared field. It is built on first use and then reused by every
    ''' instance.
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
    ''' Resets the list and refills it from the link table. If this object's ID is still Guid.Empty,
    ''' no query runs and the list stays empty.
    ''' </summary>
    Public Sub LoadModifierButtons()
        If m_Buttons Is Nothing Then
            m_Buttons = New UniqueObjectList(Of ScreenButton)
        Else
            m_Buttons.Clear(False)
        End If

        If Me.ID <> Guid.Empty Then
            Dim lSQL As String = String.Empty
            Dim lButton As New ScreenButton
            Dim lButtons As QueryBuilder = lButton.QueryBuilder
            Dim lParameter As SqlClient.SqlParameter = Nothing
            Dim lJoin As New Text.StringBuilder

            ' The ScreenButton query is aliased btnMods and inner-joined to the link table, so
            ' only buttons that have a link row are returned. The WHERE clause then keeps the rows
            ' whose ButtonModifierId equals this object's ID.
            lButtons.TableAlias = "btnMods"
            lJoin.Append("INNER JOIN [MELVAVEL.Buttons.ModifierButtons] ON [MELVAVEL.Buttons.ModifierButtons].ButtonId = ")
            lJoin.Append(lButtons.GetQualifiedColumn("ScreenLayoutId"))
            lButtons.AppendJoin(lJoin.ToString)

            lButtons.AppendWhere("[MELVAVEL.Buttons.ModifierButtons].ButtonModifierId = @ButtonModifierId")
            lParameter = New SqlClient.SqlParameter("@ButtonModifierId", Me.ID)
            lSQL = lButtons.GetSelectQuery

            ' Each result row becomes a new ScreenButton filled from that row, in the order the
            ' query returns them.
            Using lTable As DataTable = Connection.ExecuteDataTable(lSQL, lParameter)
                For Each lRow As DataRow In lTable.Rows
                    Dim lNew As New ScreenButton
                    lNew.Fill(lRow)
                    m_Buttons.Add(lNew)
                Next
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Base associated objects are saved before the button links.
    ''' </summary>
    Public Overrides Sub SaveAssociatedObjects()
        MyBase.SaveAssociatedObjects()
        SaveModifierButtons()
    End Sub

    Public Sub SaveModifierButtons()
        If m_Buttons IsNot Nothing Then
            Dim lSaveSQL As New List(Of String)
            Dim lParameters As New List(Of SqlClient.SqlParameter)
            Dim lParameterName As String = String.Empty
            Dim lCounter As Integer = 0

            lSaveSQL.Add("DELETE FROM [MELVAVEL.Buttons.ModifierButtons] WHERE ButtonModifierId = @ButtonModifierId")
            lParameters.Add(New SqlClient.SqlParameter("@ButtonModifierId", Me.ID))

            For Each lButton As ScreenButton In m_Buttons
                lParameterName = "@Button" & lCounter.ToString
                lSaveSQL.Add("INSERT INTO [MELVAVEL.Buttons.ModifierButtons] (ButtonModifierId, ButtonId) VALUES (@ButtonModifierId, " & lParameterName & ")")
                lParameters.Add(New SqlClient.SqlParameter(lParameterName, lButton.ID))
                lCounter += 1
            Next

            Connection.ExecuteTransaction(lSaveSQL, lParameters.ToArray)
        End If
    End Sub

    ''' <summary>
    ''' PadLeft on an empty string yields Indent spaces, so Indent 4 prefixes each line with four
    ''' spaces, while zero or a negative value gives no prefix. Listing the buttons goes through
    ''' Buttons and can trigger the database load.
    ''' </summary>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim lResult As New Text.StringBuilder
        Dim lIndent As String = String.Empty
        If Indent > 0 Then
            lIndent = lIndent.PadLeft(Indent)
        End If

        lResult.Append(MyBase.DumpObject(Indent))
        lResult.AppendLine("")
        lResult.AppendLine(lIndent & "---------------------------------")
        lResult.AppendLine(lIndent & "Buttons: ")

        For Each lButton As ScreenButton In Me.Buttons
            lResult.AppendLine(lIndent & "    Button ID: " & lButton.ID.ToString)
            lResult.AppendLine(lIndent & "    Name: " & lButton.Name)
        Next
        lResult.AppendLine(lIndent & "---------------------------------")

        Return lResult.ToString
    End Function

#End Region

#Region " Private Members "
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

    ''' <summary>
    ''' Extends a copy of the base builder with the modifiers table. It maps ButtonModifierId,
    ''' ButtonModifierName and ButtonModifierDescription to ID, Name and Description, then passes
    ''' the builder to BindAttributes.
    ''' </summary>
    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        Dim lBuilder As New QueryBuilder(MyBase.BaseQueryBuilder)
        With lBuilder
            .Table = "MELVAVEL.Buttons.Modifiers"
            .Schema.Rows.Add("ButtonModifierId", "ID", ColumnFlags.Normal)
            .Schema.Rows.Add("ButtonModifierName", "Name")
            .Schema.Rows.Add("ButtonModifierDescription", "Description")
        End With
        BindAttributes(lBuilder)
        Return lBuilder
    End Function
#End Region

#Region "Enumerations"
    ''' <summary>
    ''' These are the numeric values that the ModifierType property holds, and that property is
    ''' bound to the ButtonModifierType column.
    ''' </summary>
    Public Enum ModifierTypes
        MustSelect = 0
        MaySelectMultiple = 1
        MaySelectOnlyOne = 2
        MaySelectOne = 3
        Combo = 4
    End Enum
#End Region

End Class
