Imports Cyvofen.MELVAVEL.DataObjects
Imports System.IO
Imports System.Xml

''' <summary>
''' Builds each site's item file (InDataDbf.xml, the IndataDbf/MenuItem format ItemImport reads)
''' from the item rows of the export procedures.
''' </summary>
Public Class ItemExport
    Inherits ImportExportObject

    ''' <summary>
    ''' Save(path) writes each site's items under this fixed name, so a site folder holds one item
    ''' file and a second save of the same site overwrites it.
    ''' </summary>
    Public Const ItemFileName As String = "InDataDbf.xml"

    ''' <summary>
    ''' One list per site ID. Each Export of a site stores a fresh list here, so exporting a site
    ''' again replaces its items rather than adding to them.
    ''' </summary>
    Private m_ItemExports As New Dictionary(Of Guid, PosiMenuItemList)
    ''' <summary>
    ''' Holds only the files of the latest Save(path), which clears it first, and a site whose write
    ''' failed gets no pair.
    ''' </summary>
    Private m_SiteItemExportFiles As New List(Of KeyValuePair(Of Guid, String))

    Public ReadOnly Property ItemExports As Dictionary(Of Guid, PosiMenuItemList)
        Get
            Return m_ItemExports
        End Get
    End Property

    ''' <summary>
    ''' The item files written by Save(path), by site ID.
    ''' </summary>
    Public ReadOnly Property SiteItemExportFiles As List(Of KeyValuePair(Of Guid, String))
        Get
            Return m_SiteItemExportFiles
        End Get
    End Property

    Public Overrides Sub LoadResultSet()
        ' Read lazily through the base ResultSet getter. The last argument is True exactly when no
        ' single SiteId is set.
        ResultSet = Concept.GetExportDataSourceItems(SiteId, GroupId, Concept.ID, SiteId = Guid.Empty)
    End Sub

    Public Overrides Function Export(ByVal site As Site, ByVal ds As DataSet, ByVal isGroup As Boolean) As Boolean
        Return Export(site, ds, isGroup, False)
    End Function

    ''' <summary>
    ''' The item rows are result set 6 of Export.Main, or the first set of Export.Items. In a
    ''' group export only this site's rows are taken.
    ''' </summary>
    Public Overloads Function Export(ByVal site As Site, ByVal ds As DataSet, ByVal isGroup As Boolean, ByVal pricesOnly As Boolean) As Boolean
        ' The site is recorded for Save and its list is stored before any row is read, so a
        ' failure part way through leaves the site in both, with the rows added so far.
        MyBase.Export(site)
        Dim items As New PosiMenuItemList
        m_ItemExports(site.ID) = items
        Try
            ' Picks table 6 when there are at least seven tables, else table 0: a set of seven
            ' tables uses index 6, and a set of six uses index 0. A set with no tables throws and
            ' ends in the Catch.
            Dim dt As DataTable = ds.Tables(If(ds.Tables.Count > 6, 6, 0))
            For Each dr As DataRow In dt.Rows
                ' A row whose SiteId is DBNull or another Guid fails the Equals test and is
                ' skipped.
                If isGroup AndAlso Not site.ID.Equals(dr("SiteId")) Then Continue For
                items.Add(New PosiMenuItem(dr, site, pricesOnly)).Concept = Concept
            Next
        Catch ex As Exception
            Errors.Add(String.Format("Error exporting items for site {0} - {1}", site.SiteNumber, ex.Message))
            Return False
        End Try
        Return True
    End Function

    Public Overloads Function Export(ByVal group As SiteGroup, ByVal ds As DataSet, ByVal isGroup As Boolean, ByVal pricesOnly As Boolean) As Boolean
        Dim success As Boolean = True
        SiteList.Clear()
        For Each site As Site In group.Sites
            ' Export runs before AndAlso, so every site is exported even after one fails. Unlike
            ' the base group Export, no Status event is raised.
            success = Export(site, ds, isGroup, pricesOnly) AndAlso success
        Next
        Return success
    End Function

    Public Overrides Function ToXML(ByVal siteId As Guid) As String
        ' A site never exported gives an empty string, so Save(path) would write an empty file for
        ' it.
        If Not m_ItemExports.ContainsKey(siteId) Then Return String.Empty
        Dim d As New XmlDocument
        Dim root As XmlNode = d.AppendChild(d.CreateElement("IndataDbf"))
        For Each i As PosiMenuItem In m_ItemExports(siteId)
            i.SaveToNode(root.AppendChild(d.CreateElement("MenuItem")))
        Next
        Return d.OuterXml
    End Function

    ''' <summary>
    ''' Writes path\SiteNumber\InDataDbf.xml for every exported site.
    ''' </summary>
    Public Overrides Function Save(ByVal path As String) As Boolean
        Dim success As Boolean = True
        m_SiteItemExportFiles.Clear()
        For Each site As Site In SiteList
            ' With path "C:\Build" and site number 12 this gives "C:\Build\12\InDataDbf.xml", the
            ' BuildPath\SiteNumber layout the base Save() copies from.
            Dim fp As String = String.Format("{0}\{1}\{2}", path, site.SiteNumber, ItemFileName)
            Try
                Directory.CreateDirectory(System.IO.Path.GetDirectoryName(fp))
                File.WriteAllText(fp, ToXML(site.ID))
                m_SiteItemExportFiles.Add(New KeyValuePair(Of Guid, String)(site.ID, fp))
                Messages.Add(String.Format("Saved {0} Items To File '{1}'", m_ItemExports(site.ID).Count, fp))
            Catch ex As Exception
                Errors.Add(String.Format("Error Save Items to File '{0}' - {1}", fp, ex.Message))
                success = False
            End Try
        Next
        Return success
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            m_ItemExports.Clear()
            m_SiteItemExportFiles.Clear()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
