Imports System.ComponentModel
Imports TorreTo.Data

''' <summary>
''' One row in MELVAVEL.Menus.Overrides.ShiftPrices: a shift number (the base Number) tied to a menu
''' and a price level.
''' </summary>
Public Class MenuShiftOverride
   Inherits SettingObject

#Region "Property Storage"

   ''' <summary>
   ''' Holds a price level number saved to PriceLevelNumber, not a flag. Zero is the default.
   ''' </summary>
   Dim m_ShiftOverridePriceLevel As Integer = 0
   Dim m_MenuID As Guid = Guid.Empty

#End Region

#Region "Properties"

   ''' <summary>
   ''' Although the description says flag, the value is an integer price level.
   ''' </summary>
   <Category("Default"), Browsable(True), Description("Menu Override Shift flag")> _
   Public Property OverrideShiftPriceLevel As Integer
      Get
         Return m_ShiftOverridePriceLevel
      End Get
      Set(ByVal value As Integer)
         m_ShiftOverridePriceLevel = value
      End Set
   End Property

   ''' <summary>
   ''' This <strong>Parent ID</strong> property represents the <strong>MenuID</strong> in which this object is attached to.
   ''' </summary>
   ''' <value>Guid</value>
   ''' <returns>Guid</returns>
   ''' <remarks></remarks>
   <DataObjectListParentId(), Category("Default"), Browsable(True), Description("ID of the Menu this override Shift setting applies to")> _
   Public Property MenuID As Guid
      Get
         Return m_MenuID
      End Get
      Set(ByVal value As Guid)
         m_MenuID = value
      End Set
   End Property

#End Region


#Region " Constructors "

   Public Sub New()
      MyBase.new()
   End Sub

   Public Sub New(ByVal ShiftNumber As Integer)
      MyBase.new(ShiftNumber)
   End Sub

   Public Sub New(ByVal ShiftNumber As Integer, ByVal ShiftOverrideSetting As Boolean)
      MyBase.new(ShiftNumber)
      ' Converting a Boolean with Convert.ToInt32 gives True = 1 and False = 0, so this stores 1 or 0
      ' as the price level.
      OverrideShiftPriceLevel = Convert.ToInt32(ShiftOverrideSetting)
   End Sub

   ''' <summary>
   '''    Copy Constructor
   ''' </summary>
   ''' <param name="SourceObject">Reference to the object that gets copied.</param>
   ''' <remarks></remarks>
   Public Sub New(ByVal SourceObject As MenuShiftOverride)
      MyBase.new()
      Copy(SourceObject, True)
   End Sub

#End Region


#Region "Copy Methods"
   ''' <summary>
   ''' SourceObject must not be Nothing, because OverrideShiftPriceLevel is read without a check.
   ''' MenuID is not copied here.
   ''' </summary>
   Public Shadows Sub Copy(ByVal SourceObject As MenuShiftOverride, Optional ByVal CopyAll As Boolean = True)
      'Copy the base (all non-array) items first
      MyBase.Copy(SourceObject, CopyAll)

      'Copy properties for just this object
      With SourceObject
         OverrideShiftPriceLevel = .OverrideShiftPriceLevel
      End With

   End Sub
#End Region


#Region "Query Builder"

   ''' <summary>
   ''' This <strong>QueryBuilder</strong> property represents a build QueryBuilder DataObject.
   ''' </summary>
   ''' <value>TorreTo.Data.QueryBuilder</value>
   ''' <returns>TorreTo.Data.QueryBuilder</returns>
   ''' <remarks></remarks>
   Private Shared m_QueryBuilder As TorreTo.Data.QueryBuilder = Nothing
   ''' <summary>
   ''' Shared by every MenuShiftOverride instance and built on first access.
   ''' </summary>
   Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
      Get
         If m_QueryBuilder Is Nothing Then
            m_QueryBuilder = CreatePrivateQueryBuilder()
         End If
         Return m_QueryBuilder

      End Get

   End Property

   Private Function CreatePrivateQueryBuilder() As TorreTo.Data.QueryBuilder
      'Start with the Schema of the parent object
      Dim Builder As New TorreTo.Data.QueryBuilder(MyBase.BaseQueryBuilder)

      With Builder

         .Table = "MELVAVEL.Menus.Overrides.ShiftPrices"

         ' MenuId is the parent key that DataObjectList uses to attach these rows to a menu.
         .Schema.Rows.Add("MenuId", "MenuID", ColumnFlags.ParentId Or ColumnFlags.PrimaryKey Or ColumnFlags.Filterable)
         .Schema.Rows.Add("ShiftNumber", "Number")
         ' Maps the PriceLevelNumber column to OverrideShiftPriceLevel.
         .Schema.Rows.Add("PriceLevelNumber", "OverrideShiftPriceLevel")

      End With

      Return Builder
   End Function

#End Region

#Region "Dump"
   Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String

      Dim sbTemp As New Text.StringBuilder
      Dim IndentString As String = String.Empty

      If Indent > 0 Then IndentString = IndentString.PadLeft(Indent)

      'Dump all properties of the base (all non-array) items first
      sbTemp.Append(MyBase.DumpObject(Indent))

      ' The menu and level lines go after the base dump, at the same indent.
      sbTemp.AppendLine(IndentString & "MenuID: " & Me.MenuID.ToString)
      sbTemp.AppendLine(IndentString & "Override Shift: " & Me.OverrideShiftPriceLevel.ToString)

      Return sbTemp.ToString
   End Function
#End Region

End Class

''' <summary>
''' One row in MELVAVEL.Menus.Overrides.Taxes: a tax number (the base Number) tied to a menu, with an
''' on/off override.
''' </summary>
Public Class MenuTaxOverride
   Inherits SettingObject

#Region "Property Storage"

   Dim m_OverrideTax As Boolean = False
   Dim m_MenuID As Guid = Guid.Empty

#End Region

#Region "Properties"

   <Category("Default"), Browsable(True), Description("Menu Override Tax flag")> _
   Public Property OverrideTax As Boolean
      Get
         Return m_OverrideTax
      End Get
      Set(ByVal value As Boolean)
         m_OverrideTax = value
      End Set
   End Property
   ''' <summary>
   ''' This <strong>Parent ID</strong> property represents the <strong>MenuID</strong> in which this object is attached to.
   ''' </summary>
   ''' <value>Guid</value>
   ''' <returns>Guid</returns>
   ''' <remarks></remarks>
   <DataObjectListParentId(), Category("Default"), Browsable(True), Description("ID of the Menu this override tax setting applies to")> _
   Public Property MenuID As Guid
      Get
         Return m_MenuID
      End Get
      Set(ByVal value As Guid)
         m_MenuID = value
      End Set
   End Property

#End Region


#Region " Constructors "

   Public Sub New()
      MyBase.new()
   End Sub

   Public Sub New(ByVal TaxNumber As Integer)
      MyBase.New(TaxNumber)
   End Sub

   Public Sub New(ByVal TaxNumber As Integer, ByVal TaxOverrideSetting As Boolean)
      MyBase.New(TaxNumber)
      ' Stored as the Boolean itself. The shift override's matching constructor converts its
      ' Boolean to an integer instead.
      OverrideTax = TaxOverrideSetting
   End Sub

   ''' <summary>
   '''    Copy Constructor
   ''' </summary>
   ''' <param name="SourceObject">Reference to the object that gets copied.</param>
   ''' <remarks></remarks>
   Public Sub New(ByVal SourceObject As MenuTaxOverride)
      MyBase.new()
      Copy(SourceObject, True)
   End Sub

#End Region


#Region "Copy Methods"
   Public Shadows Sub Copy(ByVal SourceObject As MenuTaxOverride, Optional ByVal CopyAll As Boolean = True)
      'Copy the base (all non-array) items first
      MyBase.Copy(SourceObject, CopyAll)

      ' Unlike the shift override's Copy, a Nothing source is tolerated here. MenuID is not
      ' copied.
      If SourceObject IsNot Nothing Then

         'Copy properties for just this object
         With SourceObject
            OverrideTax = .OverrideTax
         End With

      End If
   End Sub
#End Region


#Region "Query Builder"

   ''' <summary>
   ''' This <strong>QueryBuilder</strong> property represents a build QueryBuilder DataObject.
   ''' </summary>
   ''' <value>TorreTo.Data.QueryBuilder</value>
   ''' <returns>TorreTo.Data.QueryBuilder</returns>
   ''' <remarks></remarks>
   Private Shared m_QueryBuilder As TorreTo.Data.QueryBuilder = Nothing
   ''' <summary>
   ''' Shared by every MenuTaxOverride instance and built on first access.
   ''' </summary>
   Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
      Get
         If m_QueryBuilder Is Nothing Then
            m_QueryBuilder = CreatePrivateQueryBuilder()
         End If
         Return m_QueryBuilder

      End Get

   End Property

   Private Function CreatePrivateQueryBuilder() As TorreTo.Data.QueryBuilder
      'Start with the Schema of the parent object
      Dim Builder As New TorreTo.Data.QueryBuilder(MyBase.BaseQueryBuilder)

      With Builder

         .Table = "MELVAVEL.Menus.Overrides.Taxes"

         ' MenuId is the parent key that DataObjectList uses to attach these rows to a menu.
         .Schema.Rows.Add("MenuId", "MenuID", ColumnFlags.ParentId Or ColumnFlags.PrimaryKey Or ColumnFlags.Filterable)
         .Schema.Rows.Add("TaxNumber", "Number")
         ' Maps the MenuOverrideTax column to OverrideTax.
         .Schema.Rows.Add("MenuOverrideTax", "OverrideTax")

      End With

      Return Builder
   End Function

#End Region

#Region "Dump"

   Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String

      Dim sbTemp As New Text.StringBuilder
      Dim IndentString As String = String.Empty

      If Indent > 0 Then IndentString = IndentString.PadLeft(Indent)

      'Dump all properties of the base (all non-array) items first
      sbTemp.Append(MyBase.DumpObject(Indent))

      sbTemp.AppendLine(IndentString & "MenuID: " & Me.MenuID.ToString)
      sbTemp.AppendLine(IndentString & "Override Tax: " & Me.OverrideTax.ToString)
      Return sbTemp.ToString

   End Function
#End Region

End Class
