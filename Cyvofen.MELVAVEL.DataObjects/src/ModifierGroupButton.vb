' Links one button to a modifier group with a sequence number and an optional prep-sequence
' override, stored in MELVAVEL.ModifierGroups.Buttons. The button and group are held as objects;
' setting their ID properties creates stub objects, which the Button and ModifierGroup getters
' load on first read. The query builder maps the ID column itself and calls BindAttributes, while
' ButtonId, ModifierGroupId and SequenceNumber carry DataFieldBinding attributes that name their
' columns. SavePrepOverrides stores the prep-sequence override separately from the group's save
' queries.
Imports System.ComponentModel
Imports TorreTo.Data, TorreTo.Data.Connectivity


''' <summary>
''' Object represents a Button which has an associated Modifier.
''' </summary>
Public Class ModifierGroupButton
  Inherits UniqueObject


#Region " Constructors & Initialization "

  Public Sub New()
    MyBase.New()
  End Sub

  Public Sub New(ByVal ObjectID As Guid)
    MyBase.New(ObjectID)
  End Sub

  ''' <summary>
  ''' Used by LoadModifiers for each row read from MELVAVEL.ModifierGroups.Buttons.
  ''' </summary>
  Public Sub New(ByVal row As DataRow)
    Me.Fill(row)
  End Sub

  Public Sub New(ByVal Group As ModifierGroup)
    Me.ModifierGroup = Group
  End Sub

  Public Sub New(ByVal ModButton As ModifierGroupButton, ByVal ModGroup As ModifierGroup)
    Me.ModifierGroup = ModGroup
    ' Only ButtonId and SequenceNumber are copied. Setting ButtonId builds a new Button from the
    ' ID, so the copy does not share the source's Button object, and PrepSequenceOverride stays at
    ' its default.
    Me.ButtonId = ModButton.ButtonId
    Me.SequenceNumber = ModButton.SequenceNumber
  End Sub

#End Region

#Region " Properties "

  ''' <summary>
  ''' Gets or Sets the button ID for this object.
  ''' </summary>
  <DataFieldBinding("ButtonId")> _
  <Browsable(True), Category("Default"), Description("Gets or Sets the button ID for this object.")> _
  Public Property ButtonId() As Guid
    Get
      ' Reading the ID does not load the button.
      If m_Button Is Nothing Then
        Return Guid.Empty
      Else
        Return m_Button.ID
      End If
    End Get
    Set(ByVal Value As Guid)
      ' Any ID, including Guid.Empty, replaces the current button with a new, unloaded Button.
      m_Button = New Button(Value)
    End Set
  End Property

  Private m_Button As Button = Nothing
  ''' <summary>
  ''' Gets or Sets the Button Object
  ''' </summary>
  <Browsable(True), Category("Default"), Description("Gets or Sets the Button Object")> _
  Public Property Button() As Button
    Get
      ' A button with a non-empty ID is loaded from the database on its first read, so this getter
      ' can hit the database.
      If Not m_Button Is Nothing AndAlso m_Button.ID <> Guid.Empty AndAlso Not m_Button.IsLoaded Then m_Button.Load()
      Return m_Button
    End Get
    Set(ByVal Value As Button)
      m_Button = Value
    End Set
  End Property

  Public ReadOnly Property ButtonName() As String
    Get
      ' Needs a button to be assigned: with none, Button returns Nothing and this throws
      ' NullReferenceException. Reading it also runs the Button getter's load.
      Return Button.Name
    End Get
  End Property

  Private m_ModifierGroup As ModifierGroup = Nothing
  ''' <summary>
  ''' Gets or Sets the Modifier Group ID
  ''' </summary>
  <DataFieldBinding("ModifierGroupId")> _
  <DataObjectListParentIdAttribute()> _
  <Browsable(True), Category("Default"), Description("Gets or Sets the Modifier Group ID")> _
  Public Property ModifierGroupId() As Guid
    Get
      If m_ModifierGroup Is Nothing Then
        Return Guid.Empty
      Else
        Return m_ModifierGroup.ID
      End If
    End Get
    Set(ByVal value As Guid)
      ' Guid.Empty clears the group, while any other ID builds an unloaded ModifierGroup stub that
      ' the ModifierGroup getter loads when needed.
      If value <> Guid.Empty Then
        m_ModifierGroup = New ModifierGroup(value)
      Else
        m_ModifierGroup = Nothing
      End If
    End Set
  End Property

  ''' <summary>
  ''' Gets or Sets the Modifier Group
  ''' </summary>
  <Browsable(True), Description("Gets or Sets the Modifier Group"), Category("Default")> _
  Public Property ModifierGroup() As ModifierGroup
    Get
      ' Same lazy-load rule as Button: a stub with a non-empty ID is loaded on its first read.
      If Not m_ModifierGroup Is Nothing AndAlso m_ModifierGroup.ID <> Guid.Empty AndAlso Not m_ModifierGroup.IsLoaded Then m_ModifierGroup.Load()
      Return m_ModifierGroup
    End Get
    Set(ByVal Value As ModifierGroup)
      m_ModifierGroup = Value
    End Set
  End Property

  Private m_SequenceNumber As Integer = 0
  ''' <summary>
  ''' Gets or Sets the Sequence number, used for sorting.
  ''' </summary>
  <DataFieldBinding("ModifierGroupButtonSequenceNumber")> _
  <Browsable(True), Description("Gets or Sets the Sequence number, used for sorting."), Category("Default")> _
  Public Property SequenceNumber() As Integer
    Get
      Return m_SequenceNumber
    End Get
    Set(ByVal value As Integer)
      m_SequenceNumber = value
    End Set
  End Property

  ''' <summary>
  ''' Starts as a PrepSequence with an empty ID rather than Nothing. An empty ID is what marks "no
  ''' override" for both LoadModifiers and SavePrepOverrides.
  ''' </summary>
  Private m_PrepSequenceOverride As New PrepSequence(Guid.Empty)
  Public Property PrepSequenceOverride As PrepSequence
    Get
      Return m_PrepSequenceOverride
    End Get
    Set(ByVal Value As PrepSequence)
      m_PrepSequenceOverride = Value
    End Set
  End Property

  Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As TorreTo.Data.QueryInfo

    ' ParameterSuffix is appended to the parameter name, so with the suffix "_1" the query reads
    ' @ModifierGroupButtonId_1.
    Dim ReturnQI As New QueryInfo
    ' Links in MELVAVEL.Buttons.Modifiers.Buttons are removed before the base delete.
    ReturnQI.Queries.Add("DELETE FROM [MELVAVEL.Buttons.Modifiers.Buttons] Where ModifierGroupButtonId=@ModifierGroupButtonId" & ParameterSuffix)
    ReturnQI.Append(MyBase.GetDeleteQueryInfo(ParameterSuffix))

    Return ReturnQI

  End Function

#End Region

#Region "QueryBuilder"

  Private Shared m_QueryBuilder As QueryBuilder = Nothing
  Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
    Get
      ' Built once on first access and shared by all instances through the shared field.
      If m_QueryBuilder Is Nothing Then
        m_QueryBuilder = CreatePrivateQueryBuilder()
      End If
      Return m_QueryBuilder
    End Get
  End Property

  Private Function CreatePrivateQueryBuilder() As QueryBuilder
    Dim ReturnQB As New QueryBuilder(MyBase.BaseQueryBuilder())

    With ReturnQB
      .Table = "MELVAVEL.ModifierGroups.Buttons"
      ' Only the ID column is mapped here; the rest is left to BindAttributes.
      .Schema.Rows.Add("ModifierGroupButtonId", "ID", ColumnFlags.NoExportInsert)

      Me.BindAttributes(ReturnQB)

    End With

    Return ReturnQB
  End Function

#End Region

#Region " Persistence Layer "

#Region " Prep Overrides "

  ''' <summary>
  ''' Runs in its own transaction, apart from the group's save queries. ModifierGroup must be set
  ''' before calling. Returns False when the transaction failed and was rolled back.
  ''' </summary>
  Public Function SavePrepOverrides() As Boolean
    Dim ReturnCode As Boolean = False
    Dim QI As New TorreTo.Data.QueryInfo

    Dim SqlPrepOverride As String = ""

    ' An empty override ID removes any stored link row. Otherwise the batch inserts the row if it
    ' is missing, or updates its PrepSequenceID if it exists.
    If Me.PrepSequenceOverride.ID = Guid.Empty Then
      SqlPrepOverride = "DELETE FROM [MELVAVEL.ModifierGroupButton.Override.PrepSequence] WHERE ModifierGroupID = @ModifierGroupID and ModifierGroupButtonID = @ModifierGroupButtonID"
    Else
      SqlPrepOverride = "IF Not Exists (Select * from [MELVAVEL.ModifierGroupButton.Override.PrepSequence] Where ModifierGroupId = @ModifierGroupID And ModifierGroupButtonID = @ModifierGroupButtonID) " & vbCrLf & _
        "  BEGIN  " & vbCrLf & _
        "    INSERT INTO [MELVAVEL.ModifierGroupButton.Override.PrepSequence] (ModifierGroupID, ModifierGroupButtonID, PrepSequenceID) " & vbCrLf & _
        "    VALUES(@ModifierGroupID, @ModifierGroupButtonID, @PrepSequenceID) " & vbCrLf & _
        "  END " & vbCrLf & _
        "ELSE " & vbCrLf & _
        "  BEGIN " & vbCrLf & _
        "    UPDATE [MELVAVEL.ModifierGroupButton.Override.PrepSequence] " & vbCrLf & _
        "    SET PrepSequenceID = @PrepSequenceID " & vbCrLf & _
        "    WHERE ModifierGroupID = @ModifierGroupID AND ModifierGroupButtonID = @ModifierGroupButtonID " & vbCrLf & _
        "  END "
      ' @PrepSequenceID is added only in this branch because the DELETE does not use it.
      QI.Parameters.Add(New SqlClient.SqlParameter("@PrepSequenceID", Me.PrepSequenceOverride.ID))
    End If

    QI.Queries.Add(SqlPrepOverride)

    ' Reading ModifierGroup here may load the group first, because the getter loads a stub that
    ' has not been loaded yet.
    QI.Parameters.Add(New SqlClient.SqlParameter("@ModifierGroupID", Me.ModifierGroup.ID))
    QI.Parameters.Add(New SqlClient.SqlParameter("@ModifierGroupButtonID", Me.ID))
    Try
      ' ExecuteTransaction's result is returned unchanged, and any exception it throws passes on
      ' to the caller.
      ReturnCode = Me.Connection.ExecuteTransaction(QI.Queries, QI.Parameters.ToArray)
    Catch ex As Exception
      Throw
    End Try
    Return ReturnCode
  End Function

#End Region

#End Region

End Class
