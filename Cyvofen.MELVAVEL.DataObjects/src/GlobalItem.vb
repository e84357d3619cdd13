Imports TorreTo.Data
Imports System.Text
Imports System.Runtime.Serialization.Formatters.Binary
Imports TorreTo.Data.Connectivity

''' <summary>
''' GlobalItem object definition.
''' </summary>
Public Class GlobalItem
  Inherits NamedTimestampedObject

#Region " Class Member Declarations "

#Region " Declarations: Properties "

  ''' <summary>   Number field maps to </summary>
  Private m_ItemNumber As Int32 = 0
  ''' <summary>   AlternateNumber field maps to </summary>
  Private m_AlternateNumber As Int32 = 0

#End Region

#Region " Declarations: Sub Objects "
  ''' <summary>   Items sub-object collection </summary>
  Private m_Items As ItemList(Of Item)

#End Region

  Private m_ConceptName As String = ""

#End Region

#Region " Object Properties "


#Region " Properties "

  ''' <summary>   GlobalItem number. ItemNumbers must be unique across all Global Items. </summary>
  Public Property Number() As Integer
    Get
      ' Reading Number on a new object whose number is still 0 queries the database and keeps
      ' the lowest free number from 1 to 60000. An object that is not new and has 0 keeps 0.
      If (m_ItemNumber = 0) AndAlso Me.IsNew Then
        m_ItemNumber = GetNextAvailableNumber(1, 60000)
      End If

      Return m_ItemNumber
    End Get
    Set(ByVal value As Integer)
      ' Nothing is checked here; IsNumberAvailable and VerifyAndSave do the uniqueness check.
      m_ItemNumber = value
    End Set
  End Property

  ''' <summary>   GlobalItem alternate number field. Interpreted by client.</summary>
  Public Property AlternateNumber() As Int32
    Get
      Return m_AlternateNumber
    End Get
    Set(ByVal value As Int32)
      m_AlternateNumber = value
    End Set
  End Property

#End Region

  ''' <summary>   Collection of values for this GlobalItem </summary>
  Public ReadOnly Property Items() As ItemList(Of Item)
    Get
      ' Loads on first access only. Once loaded, an empty result is an empty list rather than
      ' Nothing, so it is not queried again.
      If (m_Items Is Nothing) Then
        Me.LoadItems()
      End If

      Return m_Items
    End Get
  End Property

#Region " Concept Association "

  Public Property ConceptName As String
    Get
      Return m_ConceptName
    End Get
    Set(ByVal value As String)
      m_ConceptName = value
    End Set
  End Property

#End Region


#End Region

#Region " Constructors "

  ''' <summary>   Default constructor </summary>
  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>   UniqueID-initializing constructor </summary>
  Public Sub New(ByVal UniqueID As Guid)
    MyBase.New()
    Me.ID = UniqueID
  End Sub

  ''' <summary>   GlobalItemName-initializing constructor </summary>
  Public Sub New(ByVal ItemName As String)
    MyBase.New()
    Me.Name = ItemName
  End Sub

  ''' <summary>   Data copy constructor </summary>
  Public Sub New(ByVal SourceItem As GlobalItem)
    MyBase.New()
    Me.Copy(SourceItem)
  End Sub

  ''' <summary>
  ''' Number and AlternateNumber come from the item, so no number is looked up unless the item's
  ''' Number is 0. The item's ID is not copied.
  ''' </summary>
  Public Sub New(ByVal ConceptItem As Item)
    MyBase.New()
    Me.Name = ConceptItem.Name
    Me.Description = ConceptItem.Description
    Me.Number = ConceptItem.Number
    Me.AlternateNumber = ConceptItem.AlternateNumber
  End Sub

#End Region

#Region " Base Object Overrides "
  ''' <summary> Copies this object from a source object </summary>
  ''' <param name="SourceItem">The object whose contents will be copied to this object</param>
  Public Overloads Sub Copy(ByVal SourceItem As GlobalItem, Optional ByVal CopyAll As Boolean = True, Optional CopyAdvanced As Boolean = False)
    ' Only Name and Description are copied here. Number and AlternateNumber are not, so a new
    ' copy looks up its own number when Number is first read.
    MyBase.Copy(SourceItem, CopyAll, False)

    If (SourceItem IsNot Nothing) Then
      With SourceItem
        Me.Name = .Name
        Me.Description = .Description
      End With
    End If

  End Sub
#End Region

  ''' <summary>
  ''' Returns the lowest number in the range that no stored row uses.
  ''' </summary>
  Public Function GetNextAvailableNumber(ByVal LowestNumber As Int32, ByVal HighestNumber As Int32) As Int32
    ' If the table holds no numbers in the range, the result is LowestNumber.
    Dim ReturnValue As Int32 = LowestNumber
    Dim Params As New List(Of SqlClient.SqlParameter)()
    Dim Command As New StringBuilder()

    Command.Append("SELECT t.GlobalItemNumber")
    Command.Append(" FROM [MELVAVEL.Globals.Items] t")
    Command.Append(" WHERE t.GlobalItemNumber >= @LowestNumber AND t.GlobalItemNumber <= @HighestNumber")
    ' Ascending order is required: the loop stops at the first gap it finds.
    Command.Append(" ORDER BY t.GlobalItemNumber ASC")
    Params.Add(New SqlClient.SqlParameter("@LowestNumber", LowestNumber))
    Params.Add(New SqlClient.SqlParameter("@HighestNumber", HighestNumber))

    Using dtTemp As DataTable = Me.Connection.ExecuteDataTable(Command.ToString, Params.ToArray())
      ' Example: stored 1, 1, 2, 4 gives 1→2, the second 1 is skipped, 2→3, and 4 ends the loop,
      ' so the result is 3. If every number in the range is taken, the result is HighestNumber +
      ' 1.
      For Each dr As DataRow In dtTemp.Rows
        If dr("GlobalItemNumber") = ReturnValue Then
          'This number is taken already. Try the next one
          ReturnValue += 1
        ElseIf dr("GlobalItemNumber") < ReturnValue AndAlso ReturnValue > 0 Then
          'This number has already been passed, check the next row.
          Continue For
        Else
          'This is our first available number
          Exit For
        End If

      Next 'End looping through datarows
    End Using 'End Fill DataTable

    Return ReturnValue

  End Function

  ''' <summary>
  ''' Uses its own SqlConnection built from this object's connection string and timeout. The base
  ''' select query has no filter added here.
  ''' </summary>
  Public Function GetItems() As DataTable
    Dim dtReturn As New DataTable()
    Dim CN As New SqlClient.SqlConnection()
    Dim CMD As New SqlClient.SqlCommand()
    Dim DA As New SqlClient.SqlDataAdapter()

    Try
      CN.ConnectionString = Me.Connection.ConnectionString
      CMD.CommandTimeout = Me.Connection.CommandTimeOut
      CMD.CommandType = CommandType.Text
      CMD.CommandText = Me.BaseQueryBuilder.GetSelectQuery()
      CMD.Connection = CN
      DA.SelectCommand = CMD
      CN.Open()
      DA.Fill(dtReturn)
    Finally
      If Not CN Is Nothing Then
        CN.Close()
        CN.Dispose()
        CN = Nothing
      End If
      If Not CMD Is Nothing Then
        CMD.Dispose()
        CMD = Nothing
      End If
      If Not DA Is Nothing Then
        DA.Dispose()
        DA = Nothing
      End If
    End Try


    Return dtReturn

  End Function

  ''' <summary> Returns all items that for relationship creation </summary>
  ''' <returns></returns>
  Public Function GetAllItems(ByVal ConceptId As Guid) As List(Of Item)
    Dim lstReturn As Object = New ItemList(Of Item)
    Dim ItemQB As QueryBuilder = New Item().QueryBuilder
    ItemQB.AppendWhere("t.GlobalItemId is not null")
    ItemQB.AppendWhere("t.ConceptId<>@ConceptId")
    Using dtTemp As DataTable = Me.Connection.ExecuteDataTable(ItemQB.GetSelectQuery(), New SqlClient.SqlParameter("@ConceptId", ConceptId))
      If Not dtTemp Is Nothing AndAlso dtTemp.Rows.Count > 0 Then
        For Each dr As DataRow In dtTemp.Rows
          lstReturn.Add(New Item(New Guid(dr("ItemId").ToString()))).Fill(dr)
        Next
      End If
    End Using
    Return lstReturn
  End Function

  ''' <summary>
  ''' True when the names match and the numbers differ. Only compareName is trimmed, and both
  ''' sides are compared in lower case. Example: with Number 5 and Name "Pump", (7, " pump ")
  ''' gives True and (5, "Pump") gives False.
  ''' </summary>
  Public Function IsDuplicate(ByVal compareNumber As Integer, ByVal compareName As String) As Boolean
    ' Reading Me.Number can assign a number to a new object first.
    Return ((compareNumber <> Me.Number) AndAlso (compareName.Trim().ToLower() = Me.Name.ToLower()))
  End Function

#Region " QueryBuilder Overrides "

  ''' <summary>   Ensures that the QueryBuilder exists and is in working order. Thismodule-level variable is shared by all class instances. </summary>
  Private Shared m_QueryBuilder As QueryBuilder = Nothing

  ''' <summary>   Accessor property used to populate and refresh the Shared QueryBuilder, this method insures that the Shared QueryBuilder is synchronized with the base class's QueryBuilder. </summary>
  Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
    Get
      ' Built once by the first instance and shared by all instances.
      If m_QueryBuilder Is Nothing Then
        m_QueryBuilder = Me.CreatePrivateQueryBuilder
      End If

      Return m_QueryBuilder
    End Get
  End Property

  ''' <summary>
  '''   Creates the Shared Querybuilder object used by all instances of this class
  ''' </summary>
  Private Function CreatePrivateQueryBuilder() As QueryBuilder
    Dim returnQB As QueryBuilder = New QueryBuilder(MyBase.BaseQueryBuilder)

    With returnQB
      .Table = "MELVAVEL.Globals.Items"
      .Schema.Rows.Add("GlobalItemId", "ID", ColumnFlags.SelectOnly Or ColumnFlags.InsertOnly Or ColumnFlags.Filterable)
      .Schema.Rows.Add("GlobalItemName", "Name")
      .Schema.Rows.Add("GlobalItemDescription", "Description")
      ' GetNextAvailableNumber and IsNumberAvailable query this column by name.
      .Schema.Rows.Add("GlobalItemNumber", "Number")
      .Schema.Rows.Add("GlobalItemAlternateNumber", "AlternateNumber")
    End With

    Return returnQB
  End Function

#End Region

#Region " Associated Object Methods "

  Public Overrides Sub LoadAssociatedObjects()
    MyBase.LoadAssociatedObjects()
  End Sub


  ''' <summary>
  ''' Always replaces the list with a fresh one. Any items added to the old list but not saved are
  ''' dropped.
  ''' </summary>
  Public Sub LoadItems()
    Dim SelectCommand As String
    Dim CurrentItem As DataRow
    Dim CheckQuery As QueryBuilder
    Dim LoadItem As Item

    m_Items = New ItemList(Of Item)()

    LoadItem = New Item()
    CheckQuery = LoadItem.QueryBuilder

    CheckQuery.AppendWhere("t.GlobalItemId=@GlobalItemId")

    SelectCommand = CheckQuery.GetSelectQuery()

    ' Selects the items whose GlobalItemId is this object's ID.
    Using ItemTable As DataTable = Me.Connection.ExecuteDataTable(SelectCommand, New SqlClient.SqlParameter("@GlobalItemId", Me.ID))
      'Load the items from the returned query results
      If Not ItemTable Is Nothing Then
        If ItemTable.Rows.Count > 0 Then
          For Each CurrentItem In ItemTable.Rows
            m_Items.Add(New Item(New Guid(CurrentItem("ItemId").ToString()))).Fill(CurrentItem)
          Next
        End If  ' HasRows
      End If    ' ItemTable
    End Using 'ItemTable
  End Sub

  Public Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
    Return MyBase.Save(SaveAll)
  End Function

  ''' <summary>
  ''' Returns 0 after saving. A positive value is the count of stored rows already using this
  ''' number, and in that case nothing is saved. The object's own stored row counts too.
  ''' </summary>
  Public Function VerifyAndSave(Optional ByVal SaveAll As Boolean = True) As Integer
    Dim returnVal As Integer = 0

    ' For a new object, Me.Number() may assign a number before the check.
    returnVal = Me.IsNumberAvailable(Me.Number())

    If (returnVal = 0) Then
      Me.Save(SaveAll:=SaveAll)
    End If

    Return returnVal
  End Function

  ''' <summary>
  ''' Returns a count rather than a flag: 0 means the number is free. It is -1 only if the query
  ''' returns no row.
  ''' </summary>
  Public Function IsNumberAvailable(ByVal GlobalItemNumber As Int32) As Int32
    Dim returnVal As Int32 = -1
    Dim Params As New List(Of SqlClient.SqlParameter)()
    Dim Command As New StringBuilder()

    Command.Append("SELECT ISNULL(COUNT(GlobalItemNumber), 0) as ItemNumberCount")
    Command.Append(" FROM [MELVAVEL.Globals.Items]")
    Command.Append("WHERE GlobalItemNumber = @GlobalItemNumber")
    Params.Add(New SqlClient.SqlParameter("@GlobalItemNumber", GlobalItemNumber))


    Using dtTemp As DataTable = Me.Connection.ExecuteDataTable(Command.ToString, Params.ToArray())
      For Each dr As DataRow In dtTemp.Rows
        returnVal = dr("ItemNumberCount")
      Next
    End Using
    'End Fill DataTable

    Return returnVal
  End Function

  Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
    Dim DeleteQueries As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)
    Dim ItemDeleteQuery As New QueryInfo()

    ' The result holds only the base class's delete queries.
    ItemDeleteQuery.Append(DeleteQueries)

    Return ItemDeleteQuery

  End Function

  Public Overrides Sub OnDeleted()
    MyBase.OnDeleted()
    ' Zero is the unassigned value the Number getter checks.
    m_ItemNumber = 0
    m_AlternateNumber = 0
  End Sub

  Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
    Dim Output As New StringBuilder
    Dim strIndent As String = String.Empty

    If (Indent > 0) Then
      strIndent = strIndent.PadLeft(Indent)
    End If

    Output.Append(MyBase.DumpObject(Indent))
    Output.AppendLine(strIndent & "Item Name: " & Me.Name)
    Output.AppendLine(strIndent & "Item Description: " & Me.Description)
    ' Reading Number here can run the numbering query for a new object.
    Output.AppendLine(strIndent & "Item Number: " & Me.Number)
    Output.AppendLine(strIndent & "Alternate Number: " & Me.AlternateNumber)

    Return Output.ToString
  End Function

#End Region

End Class

''' <summary>   Collection class for GlobalItem classes </summary>
Public Class GlobalItemList(Of T As GlobalItem)
  Inherits NamedTimestampedObjectList(Of T)

  ''' <summary>Overloading of the GetActive Method for type casting</summary>
  Public Shadows Function GetActive() As GlobalItemList(Of T)
    ' Shadows, so this typed version runs only through a GlobalItemList reference, not through
    ' the base type.
    Dim ActiveObjects As New GlobalItemList(Of T)()
    ActiveObjects.AddRange(MyBase.GetActive)
    Return ActiveObjects
  End Function

  ''' <summary>Overloading of the GetDisabled Method for type casting</summary>
  Public Shadows Function GetDisabled() As GlobalItemList(Of T)
    Dim InactiveObjects As New GlobalItemList(Of T)()
    InactiveObjects.AddRange(MyBase.GetDisabled)
    Return InactiveObjects
  End Function

  Public Overloads Function Contains(ByVal Number As Integer) As Boolean
    For Each ItemToSearch As GlobalItem In Me
      If ItemToSearch.Number = Number Then
        Return True
      End If
    Next
    Return False
  End Function

  ''' <summary>
  ''' The name match is exact and case-sensitive, unlike IsDuplicate.
  ''' </summary>
  Public Overloads Function Contains(ByVal Number As Integer, ByVal Name As String) As Boolean
    For Each ItemToSearch As GlobalItem In Me
      If ItemToSearch.Number = Number Then
        If ItemToSearch.Name = Name Then
          Return True
        End If
      End If
    Next
    Return False
  End Function

#Region " Properties "

  ''' <summary>   Returns the object whose number matches. If no object matches, Nothing is returned. </summary>
  Default Public ReadOnly Property GlobalItemByNumber(ByVal Number As Integer) As T
    Get
      Dim ReturnItem As T
      Dim NullItem As T = Nothing
      ReturnItem = NullItem

      ' Returns the first match in list order. Reading Number on a new item in the list can
      ' assign its number.
      For Each ItemToSearch As GlobalItem In Me
        If ItemToSearch.Number = Number Then
          ReturnItem = CType(ItemToSearch, T)
          Exit For
        End If
      Next
      Return ReturnItem
    End Get
  End Property

  ''' <summary>   Returns the object with this ID, or Nothing (the by-number default hides the base's by-ID one). </summary>
  Default Public ReadOnly Property GlobalItemByNumber(ByVal ID As Guid) As T
    Get
      Return MyBase.Item(ID)
    End Get
  End Property

  ''' <summary>   Returns the object based on simultaneous number and name match. If the name does not match an object will NOT BE RETURNED. </summary>
  Public ReadOnly Property GlobalItemByNameNumber(ByVal Number As Integer, ByVal Name As String) As T
    Get
      Dim ReturnItem As T
      Dim NullItem As T = Nothing
      ReturnItem = NullItem

      For Each ItemToSearch As GlobalItem In Me
        If ItemToSearch.Number = Number Then
          If ItemToSearch.Name = Name Then
            ReturnItem = CType(ItemToSearch, T)
            Exit For
          End If
        End If
      Next
      Return ReturnItem
    End Get
  End Property

  ''' <summary>
  ''' True when another entry has the same name (exact, case-sensitive) but a different number. An
  ''' entry with the same name and number is treated as the same item.
  ''' </summary>
  Public ReadOnly Property HasDuplicateNamedItem(ByVal Number As Integer, ByVal Name As String) As Boolean
    Get

      For Each GI As GlobalItem In Me
        If (GI.Name = Name) AndAlso (Not (GI.Number = Number)) Then
          Return True
        End If
      Next

      Return False

    End Get
  End Property

#End Region

End Class
