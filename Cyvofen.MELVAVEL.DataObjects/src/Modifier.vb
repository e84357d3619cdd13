' A modifier row joins a button to a modifier group and records which of the group's buttons were
' chosen. The group loads lazily from its ID. The chosen buttons load through a join on the link
' table and are filtered to those still in the group's Modifiers. On save, every link row for this
' button and modifier is deleted first. A fresh copy of the group is then loaded, buttons no
' longer in it are dropped, and one link row is inserted per remaining button in a single
' transaction. Delete removes the link rows before the base row.
Imports System.ComponentModel
Imports TorreTo.Data

''' <summary>
''' Links one button to one modifier group and to the group buttons chosen from it. The row
''' lives in MELVAVEL.Buttons.Modifiers. The chosen buttons are kept as link rows in
''' MELVAVEL.Buttons.Modifiers.Buttons, keyed by ButtonId, ButtonModifierId and ModifierGroupId.
''' </summary>
Public Class Modifier
    Inherits UniqueTimestampedObject

    ''' <summary>
    ''' Types of relationships between button and modifiers
    ''' </summary>
    Public Enum ModifierTypes
        ''' <summary>
        ''' Values are numbered implicitly from 0 in declaration order: MustSelect = 0 through
        ''' ToggleButton = 16. Because they are stored in the ButtonModifierType column, inserting
        ''' or reordering members changes the meaning of rows already saved.
        ''' </summary>
        MustSelect
        MaySelectMultiple
        MaySelectOnlyOne
        MaySelectOne
        Combo
        Modifier
        Condition
        AddCondition
        Prompt
        ComboQuantity
        ComboIndicator
        OnlyAllowOneToBeSelected
        QuantitySelect
        SelectAsManyAsTheyWant
        SelectAsManyAsTheyWantButOnlyOnce
        SelectOneOrMore
        ToggleButton
    End Enum

    Public Sub New()
    End Sub
    Public Sub New(ByVal ObjectID As Guid)
        MyBase.New(ObjectID)
    End Sub
    ''' <summary>
    ''' Fill populates the properties from the given DataRow.
    ''' </summary>
    Public Sub New(ByVal row As DataRow)
        Fill(row)
    End Sub
    Public Sub New(ByVal SourceObject As Modifier)
        Copy(SourceObject)
    End Sub

    Private m_ButtonId As Guid = Guid.Empty
    <DataFieldBinding("ButtonId"), DataObjectListParentId(), Category("Default"), Browsable(True), Description("Gets or Sets the parent Button Id")> _
    Public Property ButtonId() As Guid
        Get
            Return m_ButtonId

        End Get
        Set(ByVal value As Guid)
            m_ButtonId = value

        End Set
    End Property

    Private m_ModifierGroup As ModifierGroup = Nothing
    <DataFieldBinding("ModifierGroupId"), Category("Default"), Browsable(True), Description("Gets or Sets the ModifierGroupId")> _
    Public Property ModifierGroupId() As Guid
        Get
            ' With no group assigned, the ID reads as Guid.Empty rather than failing.
            If m_ModifierGroup Is Nothing Then
                Return Guid.Empty
            Else
                Return m_ModifierGroup.ID
            End If
        End Get
        Set(ByVal value As Guid)
            ' Any loaded group is replaced by a new, unloaded ModifierGroup built from the ID. The
            ' ModifierGroup property then loads it on its next read, unless the ID is Guid.Empty.
            m_ModifierGroup = New ModifierGroup(value)
        End Set
    End Property
    <Category("Default"), Browsable(True), Description("Gets or Sets the modifier group")> _
    Public Property ModifierGroup() As ModifierGroup
        Get
            ' A load runs only when a group is present, not yet loaded, and has a non-empty ID.
            If (Not m_ModifierGroup Is Nothing) AndAlso (Not m_ModifierGroup.IsLoaded) AndAlso (m_ModifierGroup.ID <> Guid.Empty) Then m_ModifierGroup.Load()

            Return m_ModifierGroup
        End Get
        Set(ByVal value As ModifierGroup)
            m_ModifierGroup = value
        End Set
    End Property

    Private m_ModifierGroupButtons As DataObjectList(Of ModifierGroupButton) = Nothing
    <Category("Default"), Browsable(True), Description("Gets a list of ModifierGroupButtons in this group.")> _
    Public ReadOnly Property ModifierGroupButtons() As UniqueObjectList(Of ModifierGroupButton)
        Get
            ' The first read runs a database query. After that the cached list is returned until
            ' LoadModifierGroupButtons is called again.
            If m_ModifierGroupButtons Is Nothing Then LoadModifierGroupButtons()

            Return m_ModifierGroupButtons
        End Get
    End Property


#Region " Modifier Properties "


    Private m_SequenceNumber As Integer = 0
    ''' <summary>
    ''' Mapped to the ButtonModifierSequenceNumber column, not to a column named SequenceNumber.
    ''' </summary>
    <DataFieldBinding("ButtonModifierSequenceNumber"), Category("Default"), Browsable(True), Description("Gets or Sets the Sequence number for this modifier, used for sorting the group.")> _
    Public Property SequenceNumber() As Integer
        Get
            Return m_SequenceNumber

        End Get
        Set(ByVal value As Integer)
            m_SequenceNumber = value

        End Set
    End Property

    Private m_Type As ModifierTypes = ModifierTypes.MustSelect
    <DataFieldBinding("ButtonModifierType"), Category("Default"), Browsable(True), Description("Gets or Sets the modifier type")> _
    Public Property Type() As ModifierTypes
        Get
            Return m_Type

        End Get
        Set(ByVal value As ModifierTypes)
            m_Type = value

        End Set
    End Property

#End Region


    Public Overloads Sub Copy(ByVal SourceModifier As Modifier, Optional ByVal CopyAll As Boolean = True)
        MyBase.Copy(SourceModifier, CopyAll)
        If Not SourceModifier Is Nothing Then
            With SourceModifier
                ' Setting the ID creates a new group object instead of sharing the source's
                ' object.
                ModifierGroupId = .ModifierGroupId
                Type = .Type
                SequenceNumber = .SequenceNumber
                ' Reading ModifierGroupButtons on either object may query the database first. The
                ' source's buttons are then appended to this object's list, after anything it
                ' already holds.
                ModifierGroupButtons.AddRange(.ModifierGroupButtons.ToArray)
            End With
        End If
    End Sub

    Public Overrides Sub SaveAssociatedObjects()

        MyBase.SaveAssociatedObjects()

        'Create an array of queries and parameters to execute
        Dim queries As New List(Of String)
        Dim parameters As New List(Of Data.SqlClient.SqlParameter)

        ' These three parameters are added once and shared by every INSERT. Each button adds its
        ' own numbered parameter below.
        parameters.Add(New SqlClient.SqlParameter("@ButtonId", ButtonId))
        parameters.Add(New SqlClient.SqlParameter("@ModifierGroupId", ModifierGroupId))
        parameters.Add(New SqlClient.SqlParameter("@ButtonModifierId", ID))
        ' Deletes first so the inserts replace the old link rows instead of adding duplicates
        ' beside them. The chosen buttons are read before that, while their rows still exist.
        If m_ModifierGroupButtons Is Nothing Then LoadModifierGroupButtons()
        DeleteAssociatedObjects()
        ' A fresh group is loaded, so the membership checks below use the current database state
        ' rather than a cached group.
        ModifierGroup = New ModifierGroup(ModifierGroupId)
        ModifierGroup.Load()

        ' Removing from the list during For Each would break the enumeration. So each pass removes
        ' at most one button and restarts, and the loop ends after a full pass removes nothing.
        ' For example, with [A, B, C] where B is not in the group, pass 1 removes B and pass 2
        ' finds nothing.
        Dim found As Boolean = True
        While found
            found = False
            For Each groupButton As ModifierGroupButton In ModifierGroupButtons
                If Not ModifierGroup.Modifiers.Contains(groupButton.ID) Then
                    ModifierGroupButtons.Remove(groupButton, True)
                    found = True
                    Exit For
                End If
            Next
        End While

        ' ct advances for every button, even ones that get no INSERT, so parameter suffixes may
        ' have gaps. For example, with three buttons where the second is skipped, only
        ' @ModifierGroupButtonId1 and @ModifierGroupButtonId3 are added.
        Dim ct As Integer = 1
        For Each groupButton As ModifierGroupButton In ModifierGroupButtons
            ' A button whose ID is still empty is saved before its ID is checked and used in the
            ' insert.
            If groupButton.ID = Guid.Empty Then
                groupButton.Save()
            End If
            ' Checked again here because a button saved just above now has an ID that can be
            ' matched against the group.
            If ModifierGroup.Modifiers.Contains(groupButton.ID) Then
                queries.Add("INSERT INTO [MELVAVEL.Buttons.Modifiers.Buttons] (ButtonId, ButtonModifierId, ModifierGroupId, ModifierGroupButtonId) VALUES (@ButtonId, @ButtonModifierId, @ModifierGroupId, @ModifierGroupButtonId" & ct & ")")
                parameters.Add(New SqlClient.SqlParameter("@ModifierGroupButtonId" & ct, groupButton.ID))
            End If
            ct = ct + 1
        Next

        ' All inserts run together in one ExecuteTransaction call, with every parameter collected
        ' above.
        Connection.ExecuteTransaction(queries, parameters.ToArray)

    End Sub

    ''' <summary>
    ''' This always reloads, replacing any cached list of chosen buttons.
    ''' </summary>
    Public Overrides Sub LoadAssociatedObjects()
        MyBase.LoadAssociatedObjects()

        LoadModifierGroupButtons()

    End Sub


    ''' <summary>
    ''' Assigns a new list each time, so repeated calls replace the cached buttons rather than
    ''' adding to them.
    ''' </summary>
    Public Sub LoadModifierGroupButtons()

        m_ModifierGroupButtons = New UniqueObjectList(Of ModifierGroupButton)

        Dim qb As QueryBuilder = CType(New ModifierGroupButton, DataObject).QueryBuilder
        qb.TableAlias = "mgb"
        ' Keeps only group buttons of this modifier's group; the mgb alias qualifies the column.
        qb.AppendWhere(qb.GetQualifiedColumn("ModifierGroupId") & " = @ModifierGroupId")
        qb.AppendOrderBy("ModifierGroupButtonSequenceNumber")

        ' The inner join keeps only group buttons that have a link row for this button and this
        ' modifier. Sorting by ModifierGroupButtonSequenceNumber sets the list order.
        qb.AppendJoin("INNER JOIN [MELVAVEL.Buttons.Modifiers.Buttons] ON [MELVAVEL.Buttons.Modifiers.Buttons].ButtonId = @ButtonId AND [MELVAVEL.Buttons.Modifiers.Buttons].ButtonModifierId = @ButtonModifierId AND [MELVAVEL.Buttons.Modifiers.Buttons].ModifierGroupButtonId = " & qb.GetQualifiedColumn("ModifierGroupButtonId"))

        Using dt As DataTable = Connection.ExecuteDataTable(qb.GetSelectQuery, New SqlClient.SqlParameter("@ButtonId", ButtonId), New SqlClient.SqlParameter("@ModifierGroupId", ModifierGroupId), New SqlClient.SqlParameter("@ButtonModifierId", ID))
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                For Each row As DataRow In dt.Rows
                    ' Reading ModifierGroup may load the group. Rows whose button is not in the
                    ' group's Modifiers are skipped.
                    If ModifierGroup.Modifiers.Contains(CType(row("ModifierGroupButtonId"), Guid)) Then
                        m_ModifierGroupButtons.Add(New ModifierGroupButton(row))
                    End If
                Next
            End If
        End Using

    End Sub

    Public Overrides Function Delete(Optional ByVal DeleteAll As Boolean = True) As Boolean

        ' Link rows are removed only when DeleteAll is True, and always before the base delete
        ' runs.
        If DeleteAll Then DeleteAssociatedObjects()
        Return MyBase.Delete(DeleteAll)

    End Function

    Public Overrides Sub DeleteAssociatedObjects()

        MyBase.DeleteAssociatedObjects()

        'Remove from database.
        Dim queries As New List(Of String)
        Dim parameters As New List(Of Data.SqlClient.SqlParameter)

        ' Matches on the modifier and button ids only, so link rows stored under any group id
        ' are removed.
        queries.Add("DELETE FROM [MELVAVEL.Buttons.Modifiers.Buttons] Where ButtonModifierId = @ButtonModifierId AND ButtonId = @ButtonId")
        parameters.Add(New SqlClient.SqlParameter("@ButtonModifierId", ID))
        parameters.Add(New SqlClient.SqlParameter("@ButtonId", ButtonId))
        parameters.Add(New SqlClient.SqlParameter("@ModifierGroupId", ModifierGroupId))
        Connection.ExecuteTransaction(queries, parameters.ToArray)

    End Sub


    ''' <summary>
    ''' Shared across all Modifier instances; it is built on the first read and reused after that.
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
            .Table = "MELVAVEL.Buttons.Modifiers"
            ' The table's ButtonModifierId column maps to the inherited ID property. The other
            ' properties carry DataFieldBinding attributes naming their columns.
            .Schema.Rows.Add("ButtonModifierId", "ID", ColumnFlags.Clean Or ColumnFlags.Filtered Or ColumnFlags.Searched)
            MyBase.BindAttributes(qb)
        End With

        Return qb
    End Function

End Class
