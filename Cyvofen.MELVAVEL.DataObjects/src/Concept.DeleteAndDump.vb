' Removes a concept's owned collections and renders the concept as indented text.
' DeleteAssociatedObjects runs the base cleanup first and then calls Delete on each child
' collection in a fixed sequence. DumpObject appends the base text, then the concept's own
' settings, then each collection's own dump, passing the same indent throughout. A private record
' type holding an item's ID, name, number and a small price array sits alongside them.
Imports System.Data.SqlClient
Imports TorreTo.Data

Partial Public Class Concept
    Inherits NamedTimestampedObject

#Region "DeleteAssociatedObjects Method"

    ''' <summary>
    ''' Deletes the objects that belong to this concept.
    ''' </summary>
    Public Overrides Sub DeleteAssociatedObjects()
        ' Base cleanup runs before any of this class's own collections are removed.
        MyBase.DeleteAssociatedObjects()
        ' Collections are removed in this order, from Deployments and Projects down to
        ' MajorCategories and Properties, roughly the reverse of the order DumpObject lists them;
        ' reordering changes which rows go first. ItemTagItems, ItemTagTypes, ModifierGroups,
        ' TaxRateTiers and Properties are deleted here but never dumped.
        Me.Deployments.Delete()
        Me.Projects.Delete()
        Me.Groups.Delete()
        Me.Sites.Delete()
        Me.Screens.Delete()
        Me.ScreenTierGroups.Delete()
        Me.Coupons.Delete()
        Me.Buttons.Delete()
        Me.ModifierGroups.Delete()
        Me.Menus.Delete()
        Me.Items.Delete()
        Me.ItemTagItems.Delete()
        Me.ItemTagTypes.Delete()
        Me.PriceLevels.Delete()
        Me.PriceTierGroups.Delete()
        Me.DiscountTiers.Delete()
        Me.ShiftTiers.Delete()
        Me.TaxTiers.Delete()
        Me.TaxRateTiers.Delete()
        Me.Languages.Delete()
        Me.Colors.Delete()
        Me.PrepSequences.Delete()
        Me.PrepCategories.Delete()
        Me.CostCenters.Delete()
        Me.MajorCategories.Delete()
        Me.Properties.Delete()
    End Sub

#End Region

#Region "DumpObject Method"

    ''' <summary>
    ''' Build a string that displays fields and property values for this object.
    ''' </summary>
    ''' <param name="Indent">Optional number of characters to indent the string.</param>
    ''' <returns>A display string.</returns>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim builder As New Text.StringBuilder
        Dim IndentString As String = String.Empty
        ' PadLeft on an empty string yields Indent spaces, so Indent 4 gives four spaces; zero or
        ' a negative Indent leaves the prefix empty.
        If (Indent > 0) Then IndentString = IndentString.PadLeft(Indent)
        ' The base text comes first, so inherited fields appear above the concept's own.
        builder.Append(MyBase.DumpObject(Indent))
        builder.AppendLine(IndentString & "POS Type: " & Me.POSType)
        builder.AppendLine(IndentString & "POS Version: " & Me.POSVersion)
        builder.AppendLine(IndentString & "Inventory Breakpoint: " & Me.InventoryBreakpoint.ToString)
        builder.AppendLine(IndentString & "Locked:" & Me.Locked.ToString)

        builder.AppendLine(IndentString & "DIFSEnabled:" & Me.DIFSEnabled.ToString)

        builder.AppendLine(IndentString & "DIFSWebServiceURI" & Me.DIFSWebServiceURI.ToString)
        builder.AppendLine(IndentString & "DIFSJobManagerURL" & Me.DIFSJobManagerURL.ToString)


        ' Lists
        builder.Append(Me.MajorCategories.Dump("Major Categories:", Indent))
        ' Each collection dumps itself under its title at the caller's Indent, not a deeper one,
        ' so list entries line up with the concept's fields.
        builder.Append(Me.CostCenters.Dump("Cost Centers:", Indent))
        builder.Append(Me.PrepCategories.Dump("Prep Categories:", Indent))
        builder.Append(Me.PrepSequences.Dump("Prep Sequences:", Indent))
        builder.Append(Me.Colors.Dump("Concept Colors:", Indent))
        builder.Append(Me.Languages.Dump("Languages:", Indent))
        builder.Append(Me.TaxTiers.Dump("Tax Tiers:", Indent))
        builder.Append(Me.ShiftTiers.Dump("Shift Tiers:", Indent))
        builder.Append(Me.DiscountTiers.Dump("Discount Tiers:", Indent))
        builder.Append(Me.PriceLevels.Dump("Price Levels:", Indent))
        builder.Append(Me.Items.Dump("Items:", Indent))
        builder.Append(Me.Menus.Dump("Menus:", Indent))
        builder.Append(Me.Buttons.Dump("Buttons:", Indent))
        builder.Append(Me.Coupons.Dump("Coupons:", Indent))
        builder.Append(Me.Screens.Dump("Screens:", Indent))
        builder.Append(Me.Sites.Dump("Sites:", Indent))
        builder.Append(Me.Groups.Dump("Groups:", Indent))
        builder.Append(Me.Projects.Dump("Projects:", Indent))
        builder.Append(Me.Deployments.Dump("Deployments:", Indent))
        builder.Append(Me.ScreenTierGroups.Dump("Screen Tier Groups:", Indent))
        builder.Append(Me.PriceTierGroups.Dump("Price Tier Groups:", Indent))
        Return builder.ToString
    End Function

#End Region

#Region "ItemRecord Class"

    ''' <summary>
    ''' Holds one item's ID, name and number plus Prices(10), which in Visual Basic is eleven
    ''' Decimal slots indexed 0 through 10.
    ''' </summary>
    Private Class ItemRecord
        Public ItemId As Guid
        Public Name As String
        Public Number As String
        Public Prices(10) As Decimal

        ''' <summary>
        ''' Only the three identifying fields are set; every price slot starts at zero.
        ''' </summary>
        Public Sub New(ByVal _ItemId As Guid, ByVal _Name As String, ByVal _Number As String)
            ItemId = _ItemId
            Name = _Name
            Number = _Number
        End Sub
    End Class

#End Region

End Class
