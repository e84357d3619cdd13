' Reads and writes the menu item list as XML, with an IndataDbf root holding one MenuItem element
' per item, and each PosiMenuItem parses itself from a node and writes itself into one.
Imports System.ComponentModel
Imports System.Xml

Public Class PosiMenuItems
    Private m_MenuItems As New PosiMenuItemList

    Public Sub New()

    End Sub
    <Browsable(True), _
     Description("Gets a PosiMenuItemList located in the InDataDbfXml File"), _
     CategoryAttribute("Default")> _
    Public ReadOnly Property MenuItems() As PosiMenuItemList
        Get
            Return Me.m_MenuItems
        End Get
    End Property
    Public Sub Load(ByVal FileName As String)
        Dim xDoc As New XmlDocument
        xDoc.Load(FileName)
        ' The list is cleared only after the file parses, so a load error keeps the old items.
        Me.MenuItems.Clear()
        Dim xItem As PosiMenuItem

        For Each xNode As XmlNode In xDoc.SelectNodes("IndataDbf/MenuItem")
            xItem = New PosiMenuItem(xNode)
            ' Items with a blank Description are dropped, and the one kept is a fresh instance
            ' built again from the same node.
            If xItem.Description.Trim.Length > 0 Then Me.MenuItems.Add(New PosiMenuItem(xNode))
        Next

    End Sub
    Public Sub Save(ByVal FileName As String)
        Dim xDoc As New XmlDocument

        With xDoc
            Dim nodeInDataDbf As XmlNode = .AppendChild(.CreateElement("IndataDbf"))
            For Each item As PosiMenuItem In Me.MenuItems
                item.SaveToNode(nodeInDataDbf.AppendChild(.CreateElement("MenuItem")))
            Next

            .Normalize()
            .Save(FileName)
        End With
    End Sub
End Class
