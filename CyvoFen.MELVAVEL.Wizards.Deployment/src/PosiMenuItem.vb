' Holds one menu item's fields in flat form and moves them between an XML node, DataRow columns, a
' DataObjects Item and back. Four constructors fill the fields, from an XmlNode, a single DataRow,
' a DataRow plus Site, or an Item plus Site, and each sets m_PricesOnly. SaveToNode later reads
' that flag to choose between writing the full element set and a reduced one: the item number, a
' non-empty description, positive categories and ten prices. SaveToItem goes the other way,
' finding or creating the matching Item in a Concept and copying the fields and prices onto it.
' Taxes, discounts and prices are lists whose positions map to the numbered TaxFlag, DiscountFlag
' and Price elements and columns, so SaveToNode needs at least 4, 15 and 10 entries in them.
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Globalization
Imports System.ComponentModel

Public Class PosiMenuItem

    ''' <summary>
    ''' Chooses SaveToNode's output: False writes the full element set, True writes only the number,
    ''' a non-empty description, positive categories and the ten prices. The XmlNode constructor
    ''' leaves it False and the single-DataRow constructor sets it True; the other two constructors
    ''' take it from their PricesOnly argument.
    ''' </summary>
    Private m_PricesOnly As Boolean = False
    ''' <summary>
    ''' Set only by the Item-based constructor from Item.PriceType; SaveToNode does not read it and
    ''' tests the Integer ItemPriceType instead.
    ''' </summary>
    Private m_PriceType As Item.PriceTypes
    ''' <summary>
    ''' Set only by the Item-based constructor from Item.DateUsageType; SaveToNode tests the Integer
    ''' ItemDateUsageType instead.
    ''' </summary>
    Private m_DateUsageType As Item.DateUsageTypes
    ''' <summary>
    ''' The Covers branch in SaveToNode's full mode reads Concept.ExportCoversPre64x. No constructor
    ''' assigns this field, so only the Concept property sets it.
    ''' </summary>
    Private m_Concept As Concept
    Private m_ItemId As Guid = Guid.Empty
    Private m_ItemNumber As Integer = 0
    Private m_Description As String = String.Empty
    Private m_ExtendedDescription As String = String.Empty
    Private m_ReportSequence As Integer = 0
    Private m_AlternateItemNumber As Integer = 0
    Private m_MasterItem As Integer = 0
    Private m_Cost As Decimal = 0
    Private m_CostFromRecipe As String = String.Empty
    Private m_BarCode As String = String.Empty
    Private m_PrepMins As Integer = 0
    Private m_Covers As Decimal = 0
    Private m_Points As Integer = 0
    Private m_MajorCategory As Integer = 0
    Private m_MinorCategory As Integer = 0
    Private m_ItemPriceType As Integer = 0
    ''' <summary>
    ''' The capacity of 10 only reserves space. The list starts with no entries, so each constructor
    ''' must add prices before SaveToNode reads Prices(0) to Prices(9).
    ''' </summary>
    Private m_Prices As New List(Of Double)(10)
    ''' <summary>
    ''' Flags are held as strings. A Boolean added here becomes "True" or "False", a DataRow value
    ''' becomes its text, and SaveToNode writes that text unchanged.
    ''' </summary>
    Private m_Discounts As New List(Of String)(15)
    Private m_Taxes As New List(Of String)(4)
    Private m_Enabled As Boolean = False
    ''' <summary>
    ''' These initial values remain whenever a constructor assigns no date, for example the Item
    ''' constructor with usage type NONE. In that case SaveToNode writes them as they are.
    ''' </summary>
    Private m_StartDate As Date = CDate("01/01/1971")
    Private m_EndDate As Date = CDate("01/01/2027")
    ''' <summary>
    ''' Filled only by the DataRow constructors. SaveToNode compares it with
    ''' Item.DateUsageTypes.LocallyManaged to decide whether StartDate and EndDate are written.
    ''' </summary>
    Private m_ItemDateUsageType As Integer = 0

    ''' <summary>
    ''' Each scalar element is read only when present, so a missing element keeps the field's
    ''' initial value. Text converts to Integer and Decimal through implicit conversion under the
    ''' current culture, so non-numeric text such as "abc" in ItemNumber raises
    ''' InvalidCastException. m_PricesOnly stays False, so SaveToNode writes this object in full
    ''' mode.
    ''' </summary>
    Public Sub New(ByVal XNode As XmlNode)
        If XNode.SelectSingleNode("ItemNumber") IsNot Nothing Then
            ItemNumber = XNode.SelectSingleNode("ItemNumber").InnerText
        End If
        If XNode.SelectSingleNode("Description") IsNot Nothing Then
            Description = XNode.SelectSingleNode("Description").InnerText
        End If
        If XNode.SelectSingleNode("ExtendedDescription") IsNot Nothing Then
            ExtendedDescription = XNode.SelectSingleNode("ExtendedDescription").InnerText
        End If
        If XNode.SelectSingleNode("ReportSeq") IsNot Nothing Then
            ReportSequence = XNode.SelectSingleNode("ReportSeq").InnerText
        End If
        If XNode.SelectSingleNode("AlternateItemNumber") IsNot Nothing Then
            AlternateItemNumber = XNode.SelectSingleNode("AlternateItemNumber").InnerText
        End If
        If XNode.SelectSingleNode("MasterItem") IsNot Nothing Then
            MasterItem = XNode.SelectSingleNode("MasterItem").InnerText
        End If
        ' CDbl parses under the current culture and Cost's setter then narrows the Double to
        ' Decimal. For example, "4.25" gives 4.25 where the decimal separator is a period.
        If XNode.SelectSingleNode("Cost") IsNot Nothing Then
            Cost = CDbl(XNode.SelectSingleNode("Cost").InnerText)
        End If
        If XNode.SelectSingleNode("CostFromRecipe") IsNot Nothing Then
            ' The element's text is kept as written.
            CostFromRecipe = XNode.SelectSingleNode("CostFromRecipe").InnerText
        End If
        If XNode.SelectSingleNode("Barcode") IsNot Nothing Then
            BarCode = XNode.SelectSingleNode("Barcode").InnerText
        End If
        If XNode.SelectSingleNode("PrepMins") IsNot Nothing Then
            PrepMins = XNode.SelectSingleNode("PrepMins").InnerText
        End If
        If XNode.SelectSingleNode("Points") IsNot Nothing Then
            Points = XNode.SelectSingleNode("Points").InnerText
        End If
        If XNode.SelectSingleNode("Covers") IsNot Nothing Then
            Covers = CDbl(XNode.SelectSingleNode("Covers").InnerText)
        End If
        If XNode.SelectSingleNode("MajorCategory") IsNot Nothing Then
            MajorCategory = XNode.SelectSingleNode("MajorCategory").InnerText
        End If
        If XNode.SelectSingleNode("MinorCategory") IsNot Nothing Then
            MinorCategory = XNode.SelectSingleNode("MinorCategory").InnerText
        End If
        ' Each level first adds 0 so that index i - 1 exists, then overwrites that entry from
        ' Price<i> when the element is present. A missing Price3 therefore leaves level 3 at 0.
        ' Nothing clears the list first, so the count equals PriceLevelCount only because the list
        ' starts empty.
        For i As Integer = 1 To PriceTier.PriceLevelCount
            Prices.Add(0)
            If XNode.SelectSingleNode("Price" & i) IsNot Nothing Then
                Prices(i - 1) = XNode.SelectSingleNode("Price" & i).InnerText
            End If
        Next i
        For i As Integer = 1 To DiscountTier.DiscountLevelCount
            Discounts.Add(False)
            ' The element's text is kept as written, so a DiscountFlag that SaveToNode
            ' wrote as "False" reads back here as "False". A missing element gives the
            ' string "False", because the list holds strings.
            If XNode.SelectSingleNode("DiscountFlag" & i) IsNot Nothing Then
                Discounts(i - 1) = XNode.SelectSingleNode("DiscountFlag" & i).InnerText
            End If
        Next i
        For i As Integer = 1 To TaxTier.TaxLevelCount
            Taxes.Add(False)
            ' The four tax flags follow the same rule: a TaxFlag element's text is kept as
            ' written.
            If XNode.SelectSingleNode("TaxFlag" & i) IsNot Nothing Then
                Taxes(i - 1) = XNode.SelectSingleNode("TaxFlag" & i).InnerText
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Returns rowvalue unless filter selects at least one row of dt; otherwise it returns the
    ''' columnname value of the first matching row. The filter is set on dt.DefaultView itself, so
    ''' it stays applied to that view after the call. For example, "ItemNumber = 12" matching a row
    ''' whose column holds "Soup" returns "Soup", and no match returns rowvalue.
    ''' </summary>
    Public Function GetOverride(ByVal dt As DataTable, ByVal rowvalue As String, ByVal filter As String, ByVal columnname As String) As String
        GetOverride = ""
        GetOverride = rowvalue
        Dim view As New DataView
        view = dt.DefaultView
        view.RowFilter = filter
        If view.ToTable.Rows.Count > 0 Then
            GetOverride = view.ToTable.Rows(0)(columnname)
        End If
    End Function
    ''' <summary>
    ''' Same lookup as the String overload, but the first matching row's value is converted to
    ''' Double on return. A DBNull in that column raises InvalidCastException.
    ''' </summary>
    Public Function GetOverride(ByVal dt As DataTable, ByVal rowvalue As Double, ByVal filter As String, ByVal columnname As String) As Double
        GetOverride = 0.0
        GetOverride = rowvalue
        Dim view As New DataView
        view = dt.DefaultView
        view.RowFilter = filter
        If view.ToTable.Rows.Count > 0 Then
            GetOverride = view.ToTable.Rows(0)(columnname)
        End If
    End Function
    ''' <summary>
    ''' Copies every column yet sets m_PricesOnly to True, so SaveToNode later writes only the
    ''' reduced element set for this object. Each column name must exist in the row's table. A
    ''' DBNull in a column assigned to a String, Integer, Decimal or Date property fails conversion.
    ''' </summary>
    Public Sub New(ByVal Item As System.Data.DataRow)
        m_PricesOnly = True
        ' A missing column, or a value that cannot convert, ends the fill at that point and
        ' the Catch passes the exception on to the caller.
        Try


            ItemId = Item.Item("ItemId")
            Description = Item("Description")
            ExtendedDescription = Item("ExtendedDescription")
            ItemPriceType = Item("ItemPriceType")
            ItemDateUsageType = Item("ItemDateUsageType")
            ItemNumber = Item("ItemNumber")
            AlternateItemNumber = Item("AlternateItemNumber")
            MasterItem = Item("MasterItem")
            Cost = Item("Cost")
            CostFromRecipe = Item("CostFromRecipe")
            BarCode = Item("BarCode")
            PrepMins = Item("PrepMins")
            Points = Item("Points")
            Covers = Item("Covers")
            MajorCategory = Item("MajorCategory")
            MinorCategory = Item("MinorCategory")
            ReportSequence = Item("ReportSequence")
            ' Clearing before adding fixes the counts at exactly 4, 15 and 10, which match the
            ' indexes SaveToNode reads.
            Taxes.Clear()
            Taxes.Add(Item("TaxFlag1"))
            Taxes.Add(Item("TaxFlag2"))
            Taxes.Add(Item("TaxFlag3"))
            Taxes.Add(Item("TaxFlag4"))
            Discounts.Clear()
            Discounts.Add(Item("DiscountFlag1"))
            Discounts.Add(Item("DiscountFlag2"))
            Discounts.Add(Item("DiscountFlag3"))
            Discounts.Add(Item("DiscountFlag4"))
            Discounts.Add(Item("DiscountFlag5"))
            Discounts.Add(Item("DiscountFlag6"))
            Discounts.Add(Item("DiscountFlag7"))
            Discounts.Add(Item("DiscountFlag8"))
            Discounts.Add(Item("DiscountFlag9"))
            Discounts.Add(Item("DiscountFlag10"))
            Discounts.Add(Item("DiscountFlag11"))
            Discounts.Add(Item("DiscountFlag12"))
            Discounts.Add(Item("DiscountFlag13"))
            Discounts.Add(Item("DiscountFlag14"))
            Discounts.Add(Item("DiscountFlag15"))
            Prices.Clear()
            Prices.Add(Item("Price1"))
            Prices.Add(Item("Price2"))
            Prices.Add(Item("Price3"))
            Prices.Add(Item("Price4"))
            Prices.Add(Item("Price5"))
            Prices.Add(Item("Price6"))
            Prices.Add(Item("Price7"))
            Prices.Add(Item("Price8"))
            Prices.Add(Item("Price9"))
            Prices.Add(Item("Price10"))
            ' Both dates are taken from the row unconditionally, so these columns must hold values
            ' that convert to Date even when ItemDateUsageType says dates are not used.
            StartDate = Item("StartDate")
            EndDate = Item("EndDate")
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' PricesOnly selects between a full fill and a prices-only fill, and m_PricesOnly records the
    ''' choice for SaveToNode. The full branch matches the single-row constructor except that
    ''' Description comes from Site.Language.GetString, keyed by the row's ItemId with "Name", and
    ''' the row's Description is passed as the third argument.
    ''' </summary>
    Public Sub New(ByVal Item As System.Data.DataRow, ByVal Site As Cyvofen.MELVAVEL.DataObjects.Site, Optional ByVal PricesOnly As Boolean = False)
        m_PricesOnly = PricesOnly
        If Not PricesOnly Then

            ' The same rule applies here: the first failing column ends the fill and its
            ' exception is passed on to the caller.
            Try
                ItemId = Item.Item("ItemId")
                Description = Site.Language.GetString(Item.Item("ItemId"), "Name", Item("Description"))
                ExtendedDescription = Item("ExtendedDescription")
                ItemPriceType = Item("ItemPriceType")
                ItemDateUsageType = Item("ItemDateUsageType")
                ItemNumber = Item("ItemNumber")
                AlternateItemNumber = Item("AlternateItemNumber")
                MasterItem = Item("MasterItem")
                Cost = Item("Cost")
                CostFromRecipe = Item("CostFromRecipe")
                BarCode = Item("BarCode")
                PrepMins = Item("PrepMins")
                Points = Item("Points")
                Covers = Item("Covers")
                MajorCategory = Item("MajorCategory")
                MinorCategory = Item("MinorCategory")
                ReportSequence = Item("ReportSequence")
                Taxes.Clear()
                Taxes.Add(Item("TaxFlag1"))
                Taxes.Add(Item("TaxFlag2"))
                Taxes.Add(Item("TaxFlag3"))
                Taxes.Add(Item("TaxFlag4"))
                Discounts.Clear()
                Discounts.Add(Item("DiscountFlag1"))
                Discounts.Add(Item("DiscountFlag2"))
                Discounts.Add(Item("DiscountFlag3"))
                Discounts.Add(Item("DiscountFlag4"))
                Discounts.Add(Item("DiscountFlag5"))
                Discounts.Add(Item("DiscountFlag6"))
                Discounts.Add(Item("DiscountFlag7"))
                Discounts.Add(Item("DiscountFlag8"))
                Discounts.Add(Item("DiscountFlag9"))
                Discounts.Add(Item("DiscountFlag10"))
                Discounts.Add(Item("DiscountFlag11"))
                Discounts.Add(Item("DiscountFlag12"))
                Discounts.Add(Item("DiscountFlag13"))
                Discounts.Add(Item("DiscountFlag14"))
                Discounts.Add(Item("DiscountFlag15"))
                Prices.Clear()
                Prices.Add(Item("Price1"))
                Prices.Add(Item("Price2"))
                Prices.Add(Item("Price3"))
                Prices.Add(Item("Price4"))
                Prices.Add(Item("Price5"))
                Prices.Add(Item("Price6"))
                Prices.Add(Item("Price7"))
                Prices.Add(Item("Price8"))
                Prices.Add(Item("Price9"))
                Prices.Add(Item("Price10"))
                StartDate = Item("StartDate")
                EndDate = Item("EndDate")
            Catch ex As Exception
                Throw
            End Try
        Else
            ' Fills only ItemId, ItemNumber, ItemDateUsageType and the ten prices. Description
            ' stays empty and both categories stay 0, so SaveToNode's reduced output contains
            ' ItemNumber and Price1 to Price10 only.
            Try


                ItemId = Item.Item("ItemId")
                ItemNumber = Item("ItemNumber")
                ItemDateUsageType = Item("ItemDateUsageType")
                Prices.Clear()
                Prices.Add(Item("Price1"))
                Prices.Add(Item("Price2"))
                Prices.Add(Item("Price3"))
                Prices.Add(Item("Price4"))
                Prices.Add(Item("Price5"))
                Prices.Add(Item("Price6"))
                Prices.Add(Item("Price7"))
                Prices.Add(Item("Price8"))
                Prices.Add(Item("Price9"))
                Prices.Add(Item("Price10"))
            Catch ex As Exception
                Throw
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Description prefers the localized "Name" string for Item.ID and falls back to Item.Name when
    ''' that string is empty. ExtendedDescription does the same with "Description" and
    ''' Item.Description. PricesOnly is only recorded; every field is filled either way.
    ''' ItemPriceType and ItemDateUsageType are never assigned here and stay 0.
    ''' </summary>
    Public Sub New(ByVal Item As Cyvofen.MELVAVEL.DataObjects.Item, ByVal Site As Cyvofen.MELVAVEL.DataObjects.Site, Optional ByVal PricesOnly As Boolean = False)
        m_PricesOnly = PricesOnly
        Dim lName As String = Site.Language.GetString(Item.ID, "Name")
        If lName.Length = 0 Then
            Description = Item.Name
        Else
            Description = lName
        End If
        Dim lDescription As String = Site.Language.GetString(Item.ID, "Description")
        If lDescription.Length = 0 Then
            ExtendedDescription = Item.Description
        Else
            ExtendedDescription = lDescription
        End If
        ItemId = Item.ID
        ItemNumber = Item.Number
        AlternateItemNumber = Item.AlternateNumber
        MasterItem = Item.MasterItemNumber
        Cost = Item.FoodCost
        CostFromRecipe = Item.FoodCostFromRecipe
        BarCode = Item.Barcode
        PrepMins = Item.PrepMinutes
        Points = Item.Points
        Covers = Item.Covers
        MajorCategory = Item.MajorCategory.Number
        MinorCategory = Item.MinorCategory.Number
        ReportSequence = Item.ReportSequence
        Taxes.Clear()
        ' Each level 1 to TaxLevelCount is read by key, so a level absent from the dictionary
        ' raises KeyNotFoundException. Each Boolean is stored in the string list as "True" or
        ' "False". The discount loop below follows the same rule.
        Dim itemTaxes As Dictionary(Of Integer, Boolean) = Site.GetItemTaxes(Item)
        For i As Integer = 1 To TaxTier.TaxLevelCount
            Taxes.Add(itemTaxes(i))
        Next
        Discounts.Clear()
        Dim itemDiscounts As Dictionary(Of Integer, Boolean) = Site.GetItemDiscounts(Item)
        For i As Integer = 1 To DiscountTier.DiscountLevelCount
            Discounts.Add(itemDiscounts(i))
        Next
        ' For each price level, the resolution rule depends on the price type.
        ' CONCEPT_PRICE_TIER_GROUP takes the i-th site price, else 0. GLOBAL_PRICE repeats the
        ' first site price. SITE_LEVEL_PRICE repeats the item's first price. PRICE_TIER takes the
        ' i-th item price and falls back to the first, else 0.
        m_PriceType = Item.PriceType
        ' With BYFLAG the list is neither cleared nor filled, so a new instance keeps an empty
        ' price list.
        If Item.PriceType <> Item.PriceTypes.BYFLAG Then
            Prices.Clear()
            For i As Integer = 1 To PriceTier.PriceLevelCount
                ' A PriceType outside the four cases adds nothing for that level. As an example,
                ' PRICE_TIER with Item.Prices holding 5, 6 and 7 gives 5, 6 and 7 for levels 1 to
                ' 3, then 5 for levels 4 to 10. CONCEPT_PRICE_TIER_GROUP with three site prices
                ' gives those three, then 0 for the remaining levels.
                Select Case Item.PriceType
                    Case Item.PriceTypes.CONCEPT_PRICE_TIER_GROUP
                        If Item.SitePrices(Site).Count >= i Then
                            Prices.Add(Item.SitePrices(Site)(i - 1).Price)
                        Else
                            Prices.Add(0)
                        End If
                    Case Item.PriceTypes.GLOBAL_PRICE
                        If Item.SitePrices(Site).Count >= 1 Then
                            Prices.Add(Item.SitePrices(Site)(0).Price)
                        Else
                            Prices.Add(0)
                        End If
                    Case Item.PriceTypes.SITE_LEVEL_PRICE
                        If Item.Prices.Count > 0 Then
                            Prices.Add(Item.Prices(0).Price)
                        Else
                            Prices.Add(0)
                        End If
                    Case Item.PriceTypes.PRICE_TIER
                        If Item.Prices.Count >= i Then
                            Prices.Add(Item.Prices(i - 1).Price)
                        Else
                            If Item.Prices.Count > 0 Then
                                Prices.Add(Item.Prices(0).Price)
                            Else
                                Prices.Add(0)
                            End If
                        End If
                End Select
            Next
        End If
        ' NONE keeps both initial dates, StartDate replaces only the start, EndDate replaces only
        ' the end, and StartAndEndDate replaces both.
        m_DateUsageType = Item.DateUsageType
        Select Case Item.DateUsageType
            Case Item.DateUsageTypes.NONE
            Case Item.DateUsageTypes.StartDate
                StartDate = Item.StartDate
            Case Item.DateUsageTypes.EndDate
                EndDate = Item.EndDate
            Case Item.DateUsageTypes.StartAndEndDate
                StartDate = Item.StartDate
                EndDate = Item.EndDate
        End Select
    End Sub
    ''' <summary>
    ''' XmlIgnore keeps this property out of XmlSerializer output. Full-mode SaveToNode uses it for
    ''' the Covers format.
    ''' </summary>
    <XmlIgnore> _
    Public Property Concept() As Concept
        Get
            Return m_Concept
        End Get
        Set(ByVal value As Concept)
            m_Concept = value
        End Set
    End Property
    ''' <summary>
    ''' Excluded from XmlSerializer output and not written by SaveToNode, so the XmlNode constructor
    ''' never restores it and it stays Guid.Empty there.
    ''' </summary>
    <XmlIgnore> _
    Public Property ItemId() As Guid
        Get
            Return m_ItemId
        End Get
        Set(ByVal value As Guid)
            m_ItemId = value
        End Set
    End Property
    <Browsable(True), Category("Default"), Description("Gets or Sets the Item Number")> _
    Public Property ItemNumber() As Integer
        Get
            Return m_ItemNumber
        End Get
        Set(ByVal value As Integer)
            m_ItemNumber = value
        End Set
    End Property

    <Browsable(True), Category("Default"), Description("Gets or Sets the Item Description")> _
            Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            m_Description = value
        End Set
    End Property
    <Browsable(True), Category("Default"), Description("Gets or Sets the Item Extended Description")> _
    Public Property ExtendedDescription() As String
        Get
            Return m_ExtendedDescription
        End Get
        Set(ByVal value As String)
            m_ExtendedDescription = value
        End Set
    End Property
    <Browsable(True), Category("Default"), Description("Gets or Sets the Report Sequence Number")> _
    Public Property ReportSequence() As Integer
        Get
            Return m_ReportSequence
        End Get
        Set(ByVal value As Integer)
            m_ReportSequence = value
        End Set
    End Property
    <Browsable(True), Category("Default"), Description("Gets or Sets the Alternate Item Number")> _
    Public Property AlternateItemNumber() As Integer
        Get
            Return m_AlternateItemNumber
        End Get
        Set(ByVal value As Integer)
            m_AlternateItemNumber = value
        End Set
    End Property
    <Browsable(True), Category("Default"), Description("Gets or Sets the Master Item Number")> _
    Public Property MasterItem() As Integer
        Get
            Return m_MasterItem
        End Get
        Set(ByVal value As Integer)
            m_MasterItem = value
        End Set
    End Property
    <Browsable(True), Category("Default"), Description("Gets or Sets the Item Cost")> _
    Public Property Cost() As Decimal
        Get
            Return m_Cost
        End Get
        Set(ByVal value As Decimal)
            m_Cost = value
        End Set
    End Property
    <Browsable(True), Category("Default"), Description("Gets or Sets the Food Cost From Recipe Flag")> _
            Public Property CostFromRecipe() As String
        Get
            Return m_CostFromRecipe
        End Get
        Set(ByVal value As String)
            m_CostFromRecipe = value
        End Set
    End Property
    <Browsable(True), Category("Default"), Description("Gets or Sets the Bar Code")> _
    Public Property BarCode() As String
        Get
            Return m_BarCode
        End Get
        Set(ByVal value As String)
            m_BarCode = value
        End Set
    End Property
    <Browsable(True), Category("Default"), Description("Gets or Sets the Prep Minutes")> _
    Public Property PrepMins() As Integer
        Get
            Return m_PrepMins
        End Get
        Set(ByVal value As Integer)
            m_PrepMins = value
        End Set
    End Property
    <Browsable(True), Category("Default"), Description("Gets or Sets the Covers")> _
    Public Property Covers() As Decimal
        Get
            Return m_Covers
        End Get
        Set(ByVal value As Decimal)
            m_Covers = value
        End Set
    End Property
    <Browsable(True), Category("Default"), Description("Gets or Sets the Points Value")> _
    Public Property Points() As Integer
        Get
            Return m_Points
        End Get
        Set(ByVal value As Integer)
            m_Points = value
        End Set
    End Property
    <Browsable(True), Category("Default"), Description("Gets or Sets the Major Category")> _
            Public Property MajorCategory() As Integer
        Get
            Return m_MajorCategory
        End Get
        Set(ByVal value As Integer)
            m_MajorCategory = value
        End Set
    End Property
    <Browsable(True), Category("Default"), Description("Gets or Sets the Minor Category")> _
    Public Property MinorCategory() As Integer
        Get
            Return m_MinorCategory
        End Get
        Set(ByVal value As Integer)
            m_MinorCategory = value
        End Set
    End Property
    ''' <summary>
    ''' Has no designer attributes. SaveToNode compares it with Item.PriceTypes.LocallyManaged to
    ''' decide whether Price1 to Price10 are written in full mode.
    ''' </summary>
    Public Property ItemPriceType() As Integer
        Get
            Return m_ItemPriceType
        End Get
        Set(ByVal value As Integer)
            m_ItemPriceType = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the list itself, so callers that add or remove entries change what SaveToNode and
    ''' SaveToItem read.
    ''' </summary>
    <Browsable(True), Category("Default"), Description("Gets a List(of Double) that represents the prices of the object (1-10)")> _
    Public ReadOnly Property Prices() As List(Of Double)
        Get
            Return m_Prices
        End Get
    End Property
    ''' <summary>
    ''' The list holds strings, so each flag is whatever text the constructor stored, such as
    ''' "True", "False" or a row value's text.
    ''' </summary>
    <Browsable(True), Category("Default"), Description("Gets a List(Of Boolean) that represents the discounts of the item (1-15)")> _
    Public ReadOnly Property Discounts() As List(Of String)
        Get
            Return m_Discounts
        End Get
    End Property
    <Browsable(True), Category("Default"), Description("Gets a List(Of Boolean) that represents the taxes of the item (1-4)")> _
    Public ReadOnly Property Taxes() As List(Of String)
        Get
            Return m_Taxes
        End Get
    End Property
    <Browsable(True), Category("Default"), Description("Gets or Sets the flag for enabled, this will enddate the item on export only")> _
    Public Property Enabled() As Boolean
        Get
            Return m_Enabled
        End Get
        Set(ByVal value As Boolean)
            m_Enabled = value
        End Set
    End Property

    <Browsable(True), Category("Default"), Description("Start Date of the item")> _
    Public Property StartDate() As Date
        Get
            Return m_StartDate
        End Get
        Set(ByVal value As Date)
            m_StartDate = value
        End Set
    End Property
    <Browsable(True), Category("Default"), Description("End Date of the item")> _
    Public Property EndDate() As Date
        Get
            Return m_EndDate
        End Get
        Set(ByVal value As Date)
            m_EndDate = value
        End Set
    End Property
    Public Property ItemDateUsageType() As Integer
        Get
            Return m_ItemDateUsageType
        End Get
        Set(ByVal value As Integer)
            m_ItemDateUsageType = value
        End Set
    End Property
    ''' <summary>
    ''' Appends child elements to sourceNode, created by its OwnerDocument, and returns the same
    ''' node. Existing children are not removed, so a second call appends a second set. Numbers
    ''' become text through implicit conversion under the current culture, and the element order is
    ''' fixed by the sequence of the calls.
    ''' </summary>
    Public Function SaveToNode(ByVal sourceNode As XmlNode) As XmlNode
        If Not m_PricesOnly Then
            ' Full mode indexes Taxes 0 to 3 and Discounts 0 to 14 unconditionally, and Prices 0
            ' to 9 unless the price type is LocallyManaged. A shorter list raises
            ' ArgumentOutOfRangeException partway through, leaving the elements already appended
            ' in place.
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("ItemNumber")).InnerText = ItemNumber
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Description")).InnerText = Description
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("ExtendedDescription")).InnerText = ExtendedDescription
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("ReportSeq")).InnerText = ReportSequence
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("AlternateItemNumber")).InnerText = AlternateItemNumber
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("MasterItem")).InnerText = MasterItem
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("MajorCategory")).InnerText = MajorCategory
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("MinorCategory")).InnerText = MinorCategory
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("TaxFlag1")).InnerText = Taxes(0)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("TaxFlag2")).InnerText = Taxes(1)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("TaxFlag3")).InnerText = Taxes(2)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("TaxFlag4")).InnerText = Taxes(3)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Barcode")).InnerText = BarCode
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("PrepMins")).InnerText = PrepMins
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("CostFromRecipe")).InnerText = CostFromRecipe
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Cost")).InnerText = Cost
            ' When the flag is set, Covers is written multiplied by 10, so 1.5 becomes 15.
            ' Otherwise it is formatted with one decimal place, so 1.5 gives "1.5", 12 gives
            ' "12.0" and 0.5 gives ".5", because "#" drops a leading zero.
            If Concept.ExportCoversPre64x Then
                sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Covers")).InnerText = Covers * 10
            Else
                ' Zero is written as "0" explicitly because the "##.0" format would render it as
                ' ".0".
                If Covers = 0 Then
                    sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Covers")).InnerText = "0"
                Else
                    sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Covers")).InnerText = Format(Covers, "##.0")
                End If
            End If

            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Points")).InnerText = Points
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("DiscountFlag1")).InnerText = Discounts(0)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("DiscountFlag2")).InnerText = Discounts(1)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("DiscountFlag3")).InnerText = Discounts(2)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("DiscountFlag4")).InnerText = Discounts(3)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("DiscountFlag5")).InnerText = Discounts(4)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("DiscountFlag6")).InnerText = Discounts(5)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("DiscountFlag7")).InnerText = Discounts(6)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("DiscountFlag8")).InnerText = Discounts(7)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("DiscountFlag9")).InnerText = Discounts(8)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("DiscountFlag10")).InnerText = Discounts(9)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("DiscountFlag11")).InnerText = Discounts(10)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("DiscountFlag12")).InnerText = Discounts(11)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("DiscountFlag13")).InnerText = Discounts(12)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("DiscountFlag14")).InnerText = Discounts(13)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("DiscountFlag15")).InnerText = Discounts(14)
            ' ItemDateUsageType is 0 unless a DataRow constructor set it. The dates are written
            ' whenever it differs from LocallyManaged, including the initial values when no
            ' constructor assigned them.
            If ItemDateUsageType <> Item.DateUsageTypes.LocallyManaged Then 'No Start or End Date(Flag)

                ' In a custom date format "/" stands for the culture's date separator, so the
                ' invariant culture is used to keep a slash between month, day and year.
                sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("StartDate")).InnerText = StartDate.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture)
                sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("EndDate")).InnerText = EndDate.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture)
            End If
            If ItemPriceType <> Item.PriceTypes.LocallyManaged Then
                sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price1")).InnerText = Prices(0)
                sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price2")).InnerText = Prices(1)
                sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price3")).InnerText = Prices(2)
                sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price4")).InnerText = Prices(3)
                sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price5")).InnerText = Prices(4)
                sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price6")).InnerText = Prices(5)
                sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price7")).InnerText = Prices(6)
                sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price8")).InnerText = Prices(7)
                sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price9")).InnerText = Prices(8)
                sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price10")).InnerText = Prices(9)
            End If
        Else
            ' Reduced mode always writes ItemNumber and Price1 to Price10, adds Description only
            ' when it is non-empty, and adds each category only when it is above 0. For example, a
            ' prices-only row object yields ItemNumber followed by the ten prices.
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("ItemNumber")).InnerText = ItemNumber
            If Description.Length > 0 Then

                sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Description")).InnerText = Description
            End If
            If MajorCategory > 0 Then
                sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("MajorCategory")).InnerText = MajorCategory
            End If
            If MinorCategory > 0 Then
                sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("MinorCategory")).InnerText = MinorCategory
            End If
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price1")).InnerText = Prices(0)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price2")).InnerText = Prices(1)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price3")).InnerText = Prices(2)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price4")).InnerText = Prices(3)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price5")).InnerText = Prices(4)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price6")).InnerText = Prices(5)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price7")).InnerText = Prices(6)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price8")).InnerText = Prices(7)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price9")).InnerText = Prices(8)
            sourceNode.AppendChild(sourceNode.OwnerDocument.CreateElement("Price10")).InnerText = Prices(9)
        End If
        Return sourceNode
    End Function
    ''' <summary>
    ''' Returns PriceOriginal unless it is 0, in which case Price is returned. For example, (4.5, 0)
    ''' returns 4.5 and (4.5, 3.25) returns 3.25.
    ''' </summary>
    Private Function DefaultPrice(ByVal Price As Double, ByVal PriceOriginal As Double) As Double
        If PriceOriginal = 0 Then
            Return Price
        Else
            Return PriceOriginal
        End If
    End Function
    ''' <summary>
    ''' Looks up the Concept item whose Number equals the ItemNumber parameter, creating one through
    ''' Concept.CreateItem when none matches. It then overwrites that item's fields and prices from
    ''' this object and returns it.
    ''' </summary>
    Public Function SaveToItem(ByVal Concept As Concept, ByVal ItemNumber As Integer) As Cyvofen.MELVAVEL.DataObjects.Item
        Dim Item As Cyvofen.MELVAVEL.DataObjects.Item = Nothing
        ' The search is linear and the first item with a matching number wins.
        For Each _Item As Cyvofen.MELVAVEL.DataObjects.Item In Concept.Items
            If _Item.Number = ItemNumber Then 'found it no creation necessary
                Item = _Item
                Exit For
            End If
        Next
        If Item Is Nothing Then
            Item = Concept.CreateItem
        End If
        With Item
            ' The number is set from this object's ItemNumber property rather than the parameter,
            ' so when they differ the found item is renumbered. For example, searching for 100
            ' with the property at 200 turns item 100 into item 200.
            .Number = Me.ItemNumber
            .Name = Me.Description
            .CellDescription = Me.Description
            ' An empty ExtendedDescription leaves the item's existing Description as it was.
            If Me.ExtendedDescription <> "" Then
                .Description = Me.ExtendedDescription
            End If
            .ReportSequence = Me.ReportSequence
            .AlternateNumber = Me.AlternateItemNumber
            .MasterItemNumber = Me.MasterItem
            .FoodCostFromRecipe = Me.CostFromRecipe.YNFlagToBoolean()
            .FoodCost = Me.Cost
            .Barcode = Me.BarCode
            .PrepMinutes = Me.PrepMins
            .Points = Me.Points
            .Covers = Me.Covers
            ' The major category is matched by number within Concept.MajorCategories, and the
            ' minor only within that major's MinorCategories. If no major matches, both
            ' assignments are left unchanged; if the major matches but no minor does, only the
            ' minor is left unchanged.
            For Each category As MajorCategory In Concept.MajorCategories
                If category.Number = Me.MajorCategory Then
                    .MajorCategory = category
                    For Each minor As MinorCategory In .MajorCategory.MinorCategories
                        If minor.Number = Me.MinorCategory Then
                            .MinorCategory = minor
                            Exit For
                        End If
                    Next
                    Exit For
                End If
            Next
            ' The price type is always set to CONCEPT_PRICE_TIER_GROUP whatever type the source
            ' used, and the existing prices are cleared before they are rebuilt.
            .PriceType = Cyvofen.MELVAVEL.DataObjects.Item.PriceTypes.CONCEPT_PRICE_TIER_GROUP
            .Prices.Clear(True)
            ' Only the first price tier group is used, and every tier in it receives the same
            ' values from this object's Prices. Inside the With block, Prices without a leading
            ' dot refers to this object's list. Three tiers with ten prices give 30 Price objects,
            ' while four entries in Prices give only levels 1 to 4 per tier. With no groups the
            ' item ends with no prices and its PriceTierGroup unchanged.
            If Concept.PriceTierGroups.Count > 0 Then
                .PriceTierGroup = Concept.PriceTierGroups(0)
                For Each pt As PriceTier In Concept.PriceTierGroups(0).PriceTiers
                    For pricecount As Integer = 1 To PriceTier.PriceLevelCount
                        If Me.Prices.Count >= pricecount Then
                            .Prices.Add(New Cyvofen.MELVAVEL.DataObjects.Price(pricecount, Prices(pricecount - 1), pt.ID))
                        End If
                    Next
                Next
            End If

        End With
        Return Item
    End Function
End Class
