Imports System.Xml

Namespace POSitouch
    ''' <summary>
    ''' A list whose Add hands back the item it appended, so callers can fill it in place.
    ''' </summary>
    <Serializable()> Public Class PayloadList(Of T)
        Inherits List(Of T)
        ''' <summary>
        ''' Overloads shadows List(Of T).Add by signature. This version runs only when the variable
        ''' is typed as PayloadList or a subclass; through a List(Of T) reference the base Add runs
        ''' and returns nothing.
        ''' </summary>
        Public Overloads Function Add(ByVal item As T) As T
            MyBase.Add(item)
            ' Returning the same reference lets a caller chain calls without a local variable,
            ' e.g. NewScreens.Add(New OrderScreen(5, "Drinks")).Cells.Add(...).
            Return item
        End Function
    End Class

    <Serializable()> Public Class OrderScreenList
        Inherits PayloadList(Of OrderScreen)
        ''' <summary>
        ''' Position of the first screen with this title, or -1.
        ''' </summary>
        Public Overloads Function IndexOf(ByVal title As String) As Integer
            ' When titles repeat, the earliest screen wins. VB string equality treats a Nothing
            ' title as equal to an empty one.
            Return FindIndex(Function(s) s.Title = title)
        End Function
    End Class

    ''' <summary>
    ''' The Screens.xml payload of one site: screen numbers to delete, the new order screens and
    ''' the menus to update.
    ''' </summary>
    <Serializable()> Public Class ScreensXML
        Inherits BaseClass
        ''' <summary>
        ''' When this is left empty, ToXMLDoc still writes the DeleteScreens element, only without
        ''' text.
        ''' </summary>
        Public Property DeleteScreens As String = String.Empty
        ''' <summary>
        ''' ReadOnly with an initializer, so the list object is fixed for each instance and callers
        ''' fill it through Add.
        ''' </summary>
        Public ReadOnly Property NewScreens As New OrderScreenList
        Public ReadOnly Property UpdateMenus As New PayloadList(Of Menu)

        Public Function ToXML() As String
            ' Always passes True, so flag elements holding "N" are kept. OuterXml also carries the
            ' XML declaration.
            Return ToXMLDoc(True).OuterXml
        End Function

        ''' <summary>
        ''' Without N tags, flag elements whose value is "N" are left out.
        ''' </summary>
        Public Function ToXMLDoc(ByVal includeNTags As Boolean) As XmlDocument
            Dim d As New XmlDocument
            ' Version 1.0, with no encoding or standalone attribute.
            d.AppendChild(d.CreateXmlDeclaration("1.0", Nothing, Nothing))
            Dim root As XmlNode = d.AppendChild(d.CreateElement("ScreenMaintenance"))
            ' Appended first and unconditionally, so DeleteScreens always comes before every
            ' screen and menu under the root.
            Dim deletes As XmlNode = root.AppendChild(d.CreateElement("DeleteScreens"))
            If DeleteScreens.Length > 0 Then deletes.InnerText = DeleteScreens
            For Each os As OrderScreen In NewScreens
                ' The node returned here becomes the parent of this screen's cells, so cells nest
                ' inside their screen in list order.
                Dim sn As XmlNode = os.AppendTo(root, "OrderScreen", includeNTags)
                For Each c As Cell In os.Cells
                    Dim cn As XmlNode = c.AppendTo(sn, "Cell", includeNTags)
                    ' Within a cell, all coupon groups are written before any option group.
                    For Each g As Cell.CouponGroup In c.CouponGroups
                        g.AppendTo(cn, "CouponGroup", includeNTags)
                    Next
                    For Each g As Cell.OptionGroup In c.OptionGroups
                        g.AppendTo(cn, "OptionGroup", includeNTags)
                    Next
                Next
            Next
            ' Menus come after every screen, as direct children of the root.
            For Each m As Menu In UpdateMenus
                m.AppendTo(root, "Menu", includeNTags)
            Next
            ' Nothing is saved here; ToXML turns the document into a string.
            Return d
        End Function
    End Class

    <Serializable()> Public Class OrderScreen
        Inherits BaseClass
        ''' <summary>
        ''' ScreenNumber stays 0 and ScreenId stays Guid.Empty unless they are set afterwards.
        ''' </summary>
        Public Sub New(ByVal title As String)
            Me.Title = title
        End Sub

        Public Sub New(ByVal number As Integer, ByVal title As String)
            ' Chaining to the title constructor keeps the title assignment in one place.
            Me.New(title)
            ScreenNumber = number
        End Sub

        Public Property ScreenId As Guid
        Public Property ScreenNumber As Integer
        Public Property Title As String
        Public Property NumberOfColumns As Integer
        <YN()> Public Property ShowQuantityButtons As String = "N"
        Public ReadOnly Property Cells As New PayloadList(Of Cell)
    End Class

    ''' <summary>
    ''' A menu update for one site.
    ''' </summary>
    <Serializable()> Public Class Menu
        Inherits BaseClass

        ''' <summary>
        ''' Integer settings start at 0, the flag strings at "N", and PriceForShifts and
        ''' TaxesThatApply at Nothing.
        ''' </summary>
        Public Sub New(ByVal number As Integer, ByVal title As String)
            MenuNumber = number
            MenuTitle = title
        End Sub

        Public Property MenuId As Guid
        Public Property MenuNumber As Integer
        Public Property MenuTitle As String
        Public Property AlternateMenu As Integer
        Public Property AutoReprintCopies As Integer
        Public Property CheckPrinter As Integer
        Public Property ContinuationMenu As Integer
        Public Property DefaultHHTSendOption As Integer
        Public Property FastFoodOrderType As Integer
        Public Property FastOrderCostCenter As Integer
        <YN()> Public Property HandHeldMenu As String = "N"
        <YN()> Public Property JumpToScreen1 As String = "N"
        Public Property MiscTableCostCenter As Integer
        <YN()> Public Property MiscTablePrepHeld As String = "N"
        <YN()> Public Property NoAutoComboDetect As String = "N"
        <YN()> Public Property NoClubLookup As String = "N"
        <YN()> Public Property NoCompareParty As String = "N"
        <YN()> Public Property NoConditionalRouting As String = "N"
        <YN()> Public Property NoForcedSeatSelection As String = "N"
        <YN()> Public Property NoModifyFunction As String = "N"
        <YN()> Public Property NoPointsOnCheck As String = "N"
        <YN()> Public Property NoTent As String = "N"
        <YN()> Public Property NoTipLine As String = "N"
        <YN()> Public Property NoTipPoolContributions As String = "N"
        Public Property NumberOfCheckCopies As Integer
        Public Property PriceForShifts As String
        Public Property RegularTableCostCenter As Integer
        <YN()> Public Property SetRegularTableCostCenterFromMenu As String = "N"
        Public Property StationNumber As Integer
        <YN()> Public Property SuperFastOrder As String = "N"
        Public Property TaxCode As Integer
        Public Property TaxesThatApply As String
        <YN()> Public Property UseAltTipLabel As String = "N"
        Public Property VDUBannerBackground As Integer
        Public Property VDUBannerForeground As Integer
        ''' <summary>
        ''' The menu's screen numbers, "1,2,3". Set from the export data; otherwise built from
        ''' InternalOrderScreens.
        ''' </summary>
        Public Property OrderScreen As String
            Get
                ' Only Nothing triggers the build, so an empty string that was set is returned as
                ' is. Screens numbered 4 and 7 give "4,7", an empty list gives "", and duplicate
                ' numbers repeat.
                If m_OrderScreen Is Nothing Then Return String.Join(",", InternalOrderScreens.Select(Function(s) s.ScreenNumber.ToString).ToArray)
                Return m_OrderScreen
            End Get
            Set(ByVal value As String)
                ' Assigning Nothing switches back to the list built from InternalOrderScreens.
                m_OrderScreen = value
            End Set
        End Property
        Private m_OrderScreen As String
        ''' <summary>
        ''' Read only by the OrderScreen getter above, and it has no effect there once OrderScreen
        ''' holds a non-Nothing value.
        ''' </summary>
        Public ReadOnly Property InternalOrderScreens As New PayloadList(Of OrderScreen)
    End Class
End Namespace
