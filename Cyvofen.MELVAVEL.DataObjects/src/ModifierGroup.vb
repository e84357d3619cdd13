' Models a numbered group of modifier buttons with an always-export flag and an optional
' prep-sequence override, mapped to MELVAVEL.ModifierGroups by a query builder that all instances
' share. Copying takes the base fields, then the flag and override, then, if CopyAll is set,
' rebuilds the button list with new objects that point at this group. Loading replaces the button
' list, ordered by sequence number, and attaches any per-button prep-sequence override found by a
' second query. Saving and deleting place link-table DELETE statements ahead of the base queries.
Imports System.ComponentModel
Imports TorreTo.Data

''' <summary>
''' Collection of ModifierGroupButton objects.
''' </summary>
Public Class ModifierGroup
  Inherits NumberedGroup(Of ModifierGroupButton)


#Region "Properties"

  ''' <summary>
  ''' Collection of Button Modifiers that belong to the group
  ''' </summary>
  <Category("Default"), Description("Collection of Button Modifiers that belong to the group"),
  Browsable(True)> _
  Public ReadOnly Property Modifiers() As UniqueObjectList(Of ModifierGroupButton)
    Get
      ' Returns the base Objects list itself, so any change made through Modifiers changes the
      ' group's contents.
      Return MyBase.Objects
    End Get
  End Property

  Private m_AlwaysExport As Boolean
  ''' <summary>
  ''' Flag to determine if modifiers in this group will be exported even if they have not been associated with a button
  ''' </summary>
  <Category("Default"), Description("Flag to determine if modfiers in this group will be exported even if they have not been associated with a button"),
  Browsable(True)> _
  Public Property AlwaysExport() As Boolean
    Get
      Return m_AlwaysExport
    End Get
    Set(ByVal value As Boolean)
      m_AlwaysExport = value
    End Set
  End Property

  Private m_OverridePrepSequence As PrepSequence = Nothing
  ''' <summary>
  ''' PrepSequence to be used to override default prep sequence for all buttons in modifier group
  ''' </summary>
  <Description("PrepSequence to be used to override default prep sequence for all buttons in modifier group"),
  Browsable(False), Category("Default")> _
  Public Property OverridePrepSequence() As PrepSequence
    Get
      Return m_OverridePrepSequence
    End Get
    Set(ByVal value As PrepSequence)
      m_OverridePrepSequence = value
    End Set
  End Property

#End Region

#Region " Constructors, Initialization "

  Public Sub New()
    MyBase.New()
  End Sub

  Public Sub New(ByVal UniqueID As Guid)
    MyBase.New(UniqueID)
  End Sub

  Public Sub New(ByVal ModifierGroupName As String, ByVal ModifierGroupNumber As Integer)
    MyBase.New(ModifierGroupName, ModifierGroupNumber)
  End Sub

  Public Sub New(ByVal SourceObject As ModifierGroup)
    Copy(SourceObject)
  End Sub

  ''' <summary>
  ''' ConceptID is set after Copy so the passed value takes precedence over anything Copy set.
  ''' </summary>
  Friend Sub New(ByVal ThisConceptID As Guid, ByVal SourceObject As ModifierGroup)
    Copy(SourceObject)
    Me.ConceptID = ThisConceptID
  End Sub

  Friend Sub New(ByVal ThisConceptID As Guid, ByVal ModifierGroupName As String, ByVal ModifierGroupNumber As Integer)
    MyClass.New(ModifierGroupName, ModifierGroupNumber)
    Me.ConceptID = ThisConceptID
  End Sub

  Public Overloads Sub Copy(ByVal SourceObject As ModifierGroup, Optional ByVal CopyAll As Boolean = True)
    MyBase.Copy(SourceObject, CopyAll)
    If Not SourceObject Is Nothing Then
      With SourceObject
        Me.AlwaysExport = .AlwaysExport
        Me.OverridePrepSequence = .OverridePrepSequence
      End With
      ' Buttons are rebuilt only when CopyAll is True; with False, Modifiers keeps its current
      ' contents.
      If CopyAll Then Me.CopyAssociatedObjects(SourceObject)
    End If
  End Sub

  Public Overloads Sub CopyAssociatedObjects(ByVal SourceObject As ModifierGroup)
    If Not SourceObject Is Nothing Then
      CopyButtonModifiers(SourceObject)
    End If
  End Sub

  Public Overloads Sub CopyButtonModifiers(ByVal SourceObject As ModifierGroup)
    If Not (SourceObject Is Nothing) Then
      ' The list is cleared first, so repeated copies replace the buttons instead of appending to
      ' them.
      Me.Modifiers.Clear(True)
      With SourceObject
        For Each SourceButtonModifier As ModifierGroupButton In .Modifiers
          ' Each new button points at this group and takes ButtonId and SequenceNumber from the
          ' source; its PrepSequenceOverride stays at the empty default.
          Me.Modifiers.Add(New ModifierGroupButton(SourceButtonModifier, Me))
        Next
      End With
    End If
  End Sub

  Public Sub Resort()
    ' Sequence numbers are the sort keys, so buttons numbered 3, 1, 2 come back in the order 1, 2,
    ' 3. Two buttons with the same number make SortedList.Add throw ArgumentException before the
    ' list is changed.
    Dim NewList As New SortedList(Of Integer, ModifierGroupButton)
    For Each Mod_Button As ModifierGroupButton In Modifiers
      NewList.Add(Mod_Button.SequenceNumber, Mod_Button)
    Next

    Dim deletedObjects As New List(Of ModifierGroupButton)
    ' Pending deletions are copied out before Clear(False) and put back afterwards, so reordering
    ' keeps buttons already marked for deletion.
    deletedObjects.AddRange(Modifiers.DeletedItems.ToArray)

    Modifiers.Clear(False)
    Modifiers.AddRange(NewList.Values)
    Modifiers.DeletedItems.AddRange(deletedObjects.ToArray)
  End Sub

#End Region

#Region " QueryBuilder "
  Private Shared m_QueryBuilder As QueryBuilder = Nothing
  Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
    Get
      ' Built on first access and cached in a shared field, so every ModifierGroup instance reuses
      ' one builder.
      If m_QueryBuilder Is Nothing Then
        m_QueryBuilder = CreatePrivateQueryBuilder()
      End If
      Return m_QueryBuilder
    End Get
  End Property

  Private Function CreatePrivateQueryBuilder() As QueryBuilder
    Dim ReturnQB As New QueryBuilder(MyBase.BaseQueryBuilder())

    With ReturnQB
      .Table = "MELVAVEL.ModifierGroups"
      .Schema.Rows.Add("ModifierGroupId", "ID", ColumnFlags.NoExportInsert)
      .Schema.Rows.Add("ModifierGroupName", "Name")
      .Schema.Rows.Add("ModifierGroupDescription", "Description")
      .Schema.Rows.Add("ScreenNumber", "Number")
      .Schema.Rows.Add("AlwaysExport", "AlwaysExport")
    End With
    Me.BindAttributes(ReturnQB)
    Return ReturnQB
  End Function
#End Region

#Region "Persistence Layer"

  Public Overrides Function GetSaveQueryInfo(Optional ByVal ParameterSuffix As String = "") As TorreTo.Data.QueryInfo
    Dim ReturnQI As New QueryInfo

    If Me.Disabled Then
      ' A disabled group first removes its button-modifier link rows. ParameterSuffix is appended
      ' to the parameter name, so a suffix of "_2" makes these queries use @ModifierGroupId_2.
      ReturnQI.Queries.Add("DELETE FROM [MELVAVEL.Buttons.Modifiers.Buttons] WHERE ModifierGroupId=@ModifierGroupId" & ParameterSuffix)
      ReturnQI.Queries.Add("DELETE FROM [MELVAVEL.Buttons.Modifiers] WHERE ModifierGroupId=@ModifierGroupId" & ParameterSuffix)
    End If

    ' The base save queries come after the deletes, so the link rows are removed before the group
    ' row is written.
    ReturnQI.Append(MyBase.GetSaveQueryInfo(ParameterSuffix))
    Return ReturnQI
  End Function

  ''' <summary>
  ''' Override to be used when loading the object and related objects
  ''' </summary>
  Protected Overrides Sub LoadObjectCollection()
    LoadModifiers()
  End Sub

  ''' <summary>
  ''' Fetches the related Modifiers
  ''' </summary>
  ''' <remarks>This routine should only be called by LoadObjectCollection.</remarks>
  Public Sub LoadModifiers()
    ' Replaces the list outright, which discards its earlier contents and their pending deletions.
    MyBase.m_Objects = New UniqueObjectList(Of ModifierGroupButton)
    Dim q As QueryBuilder = (New ModifierGroupButton).QueryBuilder
    q.AppendWhere("ModifierGroupId = @ModifierGroupId")
    q.AppendOrderBy("ModifierGroupButtonSequenceNumber")

    Using DT As DataTable = Me.Connection.ExecuteDataTable(q.GetSelectQuery(), New Common.DbParameter() {New SqlClient.SqlParameter("@ModifierGroupId", Me.ID)})

      'get Modifier Group Button PrepSequence
      Dim DT_Mod_PrepSeqs As DataTable = Nothing
      ' If the override query throws, the error is swallowed and DT_Mod_PrepSeqs stays Nothing, so
      ' the buttons load without overrides.
      Try
        Dim DT_Mod_PrepSeqsSql As String = "Select ops.ModifierGroupButtonId, ps.* " & vbCrLf & _
                                           "From [MELVAVEL.PrepSequences] ps " & vbCrLf & _
                                           "Inner Join [MELVAVEL.ModifierGroupButton.Override.PrepSequence] ops on ps.PrepSequenceId = ops.PrepSequenceId" & vbCrLf & _
                                           "Where ops.ModifierGroupId = @ModifierGroupID"
        DT_Mod_PrepSeqs = Me.Connection.ExecuteDataTable(DT_Mod_PrepSeqsSql, New Common.DbParameter() {New SqlClient.SqlParameter("@ModifierGroupId", Me.ID)})
      Catch
        'no override sequence
      End Try

      If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
        For Each row As DataRow In DT.Rows
          m_Objects.Add(New ModifierGroupButton(row))

          If DT_Mod_PrepSeqs IsNot Nothing AndAlso DT_Mod_PrepSeqs.Rows.Count > 0 Then
            'find Matching Button PrepSeq
            Dim PrepSeqRows() As DataRow = DT_Mod_PrepSeqs.Select("ModifierGroupButtonID = '" & m_Objects.Item(m_Objects.Count - 1).ID.ToString & "'")

            ' Only the first matching row is used; a button with no match keeps its default empty
            ' PrepSequenceOverride.
            If PrepSeqRows.Count > 0 Then
              Dim PrepSeq As New PrepSequence
              ' The PrepSequence is filled field by field from the ps.* columns of the join
              ' instead of being loaded on its own.
              PrepSeq.ID = PrepSeqRows(0).Item("PrepSequenceID")
              PrepSeq.ConceptID = PrepSeqRows(0).Item("ConceptID")
              PrepSeq.Number = PrepSeqRows(0).Item("PrepSequenceNumber")
              PrepSeq.Name = PrepSeqRows(0).Item("PrepSequenceName").ToString
              PrepSeq.Description = PrepSeqRows(0).Item("PrepSequenceDescription").ToString
              PrepSeq.Disabled = PrepSeqRows(0).Item("Disabled")
              PrepSeq.CreatedDate = PrepSeqRows(0).Item("CreatedDate")
              PrepSeq.CreatedBy = PrepSeqRows(0).Item("CreatedBy").ToString
              PrepSeq.ModifiedDate = PrepSeqRows(0).Item("ModifiedDate")
              PrepSeq.ModifiedBy = PrepSeqRows(0).Item("ModifiedBy").ToString

              m_Objects.Item(m_Objects.Count - 1).PrepSequenceOverride = PrepSeq
            End If
          End If
        Next
      End If
    End Using
  End Sub

  Protected Overrides Sub SaveObjectCollection()
    ' Passes this group's ID as the parent of the button list; ModifierGroupButton marks
    ' ModifierGroupId with DataObjectListParentIdAttribute.
    Me.Modifiers.Save(Me.ID, True)
  End Sub

  Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As TorreTo.Data.QueryInfo
    Dim QI As TorreTo.Data.QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)
    Dim ReturnQI As New QueryInfo
    ' The group's button rows are deleted ahead of the base delete queries, with ParameterSuffix
    ' appended to the parameter name as in GetSaveQueryInfo.
    ReturnQI.Queries.Add("DELETE FROM [MELVAVEL.ModifierGroups.Buttons] WHERE ModifierGroupId = @ModifierGroupID" & ParameterSuffix)
    ReturnQI.Append(QI)
    Return ReturnQI
  End Function

#End Region

End Class
