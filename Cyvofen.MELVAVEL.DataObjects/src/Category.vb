' Holds a named, timestamped category with a number and an inventory range, all plain integers
' that default to zero. The constructors pass the name or ID to the base class and then set the
' number and range. Copy lets an inherited overload copy the base fields before taking the three
' integers. DumpObject appends them below the base dump at the same indent.
Imports System.ComponentModel
Imports TorreTo.Data
Imports TorreTo.Data.Connectivity

''' <summary>
''' Represents a Role's button category.
''' </summary>
Public Class Category
  Inherits NamedTimestampedObject

#Region " Constructors & Initialization "

  Public Sub New()
    MyBase.New()
  End Sub

  Public Sub New(ByVal CategoryID As Guid)
    MyBase.New(CategoryID)
  End Sub

  Public Sub New(ByVal CategoryName As String)
    MyBase.New(CategoryName)
  End Sub

  Public Sub New(ByVal CategoryName As String, ByVal CategoryNumber As Integer)
    MyBase.New(CategoryName)
    Me.Number = CategoryNumber
  End Sub

  ''' <summary>
  ''' Sets the inventory range exactly as given; nothing here checks that RangeStart is not above
  ''' RangeEnd, and either end can later be set on its own.
  ''' </summary>
  Public Sub New(ByVal CategoryName As String, ByVal CategoryNumber As Integer, ByVal RangeStart As Integer, ByVal RangeEnd As Integer)
    MyBase.New(CategoryName)
    Me.Number = CategoryNumber
    InventoryStart = RangeStart
    InventoryEnd = RangeEnd
  End Sub

  Public Overloads Sub Copy(ByVal SourceObject As Category, Optional ByVal CopyAll As Boolean = True)
    ' The three-argument Copy is an inherited overload and runs first; a Nothing source then
    ' leaves Number and the range unchanged.
    Copy(SourceObject, CopyAll, False)
    If Not SourceObject Is Nothing Then
      With SourceObject
        Me.Number = .Number
        Me.InventoryStart = .InventoryStart
        Me.InventoryEnd = .InventoryEnd
      End With
    End If


  End Sub

#End Region

#Region " Properties "
  Private m_Number As Integer = 0
  ''' <summary>
  ''' Category Number
  ''' </summary>
  <Browsable(True), Category("Default"), Description("Category Number")> _
  Public Property Number() As Integer
    Get
      Return m_Number
    End Get
    Set(ByVal Value As Integer)
      m_Number = Value
    End Set
  End Property

  Private m_InventoryStart As Integer = 0
  ''' <summary>
  ''' Inventory Range start
  ''' </summary>
  <Browsable(True), Category("Default"), Description("Inventory Range start")> _
  Public Property InventoryStart() As Integer
    Get
      Return m_InventoryStart
    End Get
    Set(ByVal Value As Integer)
      m_InventoryStart = Value
    End Set
  End Property

  Private m_InventoryEnd As Integer = 0
  ''' <summary>
  ''' Inventory Range end
  ''' </summary>
  <Browsable(True), Category("Default"), Description("Inventory Range end")> _
  Public Property InventoryEnd() As Integer
    Get
      Return m_InventoryEnd
    End Get
    Set(ByVal Value As Integer)
      m_InventoryEnd = Value
    End Set
  End Property

#End Region

  Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
    Dim IndentString As String
    Dim sb As New Text.StringBuilder

    IndentString = String.Empty
    ' PadLeft on the empty string yields Indent spaces, so Indent 2 with Number 5 produces the
    ' line "  CategoryNumber: 5"; a zero or negative Indent leaves no prefix.
    If Indent > 0 Then IndentString = IndentString.PadLeft(Indent)

    ' The base dump is written first with the same indent, so the category fields follow the
    ' inherited ones.
    sb.Append(MyBase.DumpObject(Indent))
    sb.AppendLine(IndentString & "CategoryNumber: " & Me.Number.ToString)
    sb.AppendLine(IndentString & "CategoryInventoryStart:" & Me.InventoryStart.ToString)
    sb.AppendLine(IndentString & "CategoryInventoryEnd:" & Me.InventoryEnd.ToString)
    Return sb.ToString
  End Function

End Class
