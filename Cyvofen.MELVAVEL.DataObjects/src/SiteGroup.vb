Imports TorreTo.Data
Imports System.ComponentModel
Imports System.Text
Imports TorreTo.Data.Connectivity

''' <summary>
'''   SiteGroup object definition. A named group of sites.
''' </summary>
''' <remarks>
'''   INHERITANCE: Group(Of Site)
''' </remarks>
Public Class SiteGroup
  Inherits Group(Of Site)

#Region " Properties "

  <Browsable(True), Description("Collection of sites that belong to the group"), Category("Default")> _
  Public ReadOnly Property Sites() As DataObjectList(Of Site)
    Get
      ' First access loads the sites from the database.
      Return Me.Objects
    End Get
  End Property

#End Region
#Region " Constructors "

  ''' <summary>   Default constructor </summary>
  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>   UniqueID-initializing constructor </summary>
  ''' <param name="UniqueID">The unique ID used to initialize this SiteGroup</param>
  Public Sub New(ByVal UniqueID As Guid)
    MyBase.New(UniqueID)
  End Sub

  ''' <summary>   Name-initializing constructor </summary>
  ''' <param name="SiteGroupName">The desired name of the SiteGroup. </param>
  Public Sub New(ByVal SiteGroupName As String)
    MyBase.New(SiteGroupName)
  End Sub

  ''' <summary>   Instance copy constructor </summary>
  ''' <param name="SourceObject">The object to copy from.</param>
  Public Sub New(ByVal SourceObject As SiteGroup)
    MyBase.New()
    Me.Copy(SourceObject, True)
  End Sub

  ''' <summary>   Instance copy constructor, copying values from a supplied object while setting the ConceptID to the supplied identifier. </summary>
  ''' <param name="ThisConceptID">The ConceptID of the new object.</param>
  ''' <param name="SourceObject">The object to copy from.</param>
  Friend Sub New(ByVal ThisConceptID As Guid, ByVal SourceObject As SiteGroup)
    MyBase.New()
    Me.Copy(SourceObject, True)
    ' Set after Copy so the given ConceptID is not replaced by values copied from the source.
    Me.ConceptID = ThisConceptID
  End Sub

  ''' <summary>   ConceptId and Name initializing constructor </summary>
  ''' <param name="ThisConceptID">The desired ConceptId of the object. Specified object must exist in a Concept.</param>
  ''' <param name="SiteGroupName">The desired name of the SiteGroup.</param>
  Friend Sub New(ByVal ThisConceptID As Guid, ByVal SiteGroupName As String)
    Me.New(SiteGroupName)
    Me.ConceptID = ThisConceptID
  End Sub

#End Region

#Region " Object Methods "

#Region " Base Object Overrides "

  ''' <summary> Copies the source object to this SiteGroup instance. </summary>
  ''' <param name="SourceObject">The SiteGroup from which data will be copied. </param>
  ''' <remarks>
  '''   COPIES:
  '''     Sites (when CopyAll is set)
  ''' </remarks>
  Public Overloads Sub Copy(ByVal SourceObject As SiteGroup, Optional ByVal CopyAll As Boolean = True)
    MyBase.Copy(SourceObject, CopyAll)

    If (SourceObject IsNot Nothing) Then
      With SourceObject
      End With

      ' Sites are copied only when CopyAll is set.
      If (CopyAll) Then
        Me.CopyAssociatedObjects(SourceObject)
      End If
    End If

  End Sub

  Public Overloads Sub CopyAssociatedObjects(ByVal SourceObject As SiteGroup)
    If (Not SourceObject Is Nothing) Then
      Me.CopySites(SourceObject)
    End If
  End Sub
#End Region

#Region " Sub Object Methods "
  Public Sub CopySites(ByVal SourceObject As SiteGroup)
    If (Not SourceObject Is Nothing) Then
      ' Reading Me.Sites first loads this group's stored sites, which are then cleared. Reading
      ' .Sites loads the source's sites if they are not loaded.
      Me.Sites.Clear(True)

      With SourceObject
        Me.Sites.AddRange(.Sites())
      End With

    End If
  End Sub

#End Region

#Region " QueryBuilder Overrides "
#Region " SharedQueryBuilder Instance "
#End Region

  ''' <summary>   Ensures that the QueryBuilder exists and is in working order. This module-level variable is shared by all class instances. </summary>
  Private Shared m_QueryBuilder As QueryBuilder = Nothing

  ''' <summary>   Accessor property used to populate and refresh the Shared QueryBuilder, this method Is needed because the altered base class property is modified in the constructor of this class, hence the need to refresh it when the base class value may have changed. </summary>
  Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
    Get
      ' Built once by the first instance and shared by all instances.
      If (m_QueryBuilder Is Nothing) Then
        m_QueryBuilder = Me.CreatePrivateQueryBuilder
      End If

      Return m_QueryBuilder
    End Get
  End Property


  ''' <summary>
  '''   Creates the Shared Querybuilder object used by all instances of this class
  ''' </summary>
  ''' <remarks>
  ''' <seealso cref="QueryBuilder">QueryBuilder object</seealso>
  ''' </remarks>
  Private Function CreatePrivateQueryBuilder() As QueryBuilder
    Dim ReturnQB As New QueryBuilder(MyBase.BaseQueryBuilder)

    With ReturnQB
      .Table = "MELVAVEL.Groups"
      .Schema.Rows.Add("GroupId", "ID", ColumnFlags.SelectOnly Or ColumnFlags.InsertOnly Or ColumnFlags.Filterable)
      .Schema.Rows.Add("GroupName", "Name")
      .Schema.Rows.Add("GroupDescription", "Description")
    End With

    Return ReturnQB
  End Function

#End Region

#Region " Associated Object Methods "

#Region " Base Methods "

  Protected Overrides Sub LoadObjectCollection()
    Me.LoadSites()
  End Sub

#End Region

#Region " Site Association "
  Public Sub LoadSites()

    ' The existing list is reused and cleared, so references to it see the reloaded sites.
    If (m_Objects Is Nothing) Then
      m_Objects = New DataObjectList(Of Site)
    Else
      m_Objects.Clear(True)
    End If

    ' A group with an empty ID gets an empty list and no query is run.
    If (Me.ID <> Guid.Empty) Then
      Dim SelectCommand As String = String.Empty
      Dim TempQueryBuilder As Site = New Site()
      Dim TempSQB As QueryBuilder = TempQueryBuilder.QueryBuilder
      Dim CheckParams As SqlClient.SqlParameter = Nothing
      Dim SqlJoin As New StringBuilder()

      ' Sites are found through the link table joined on SiteId.
      SqlJoin.Append("INNER JOIN [MELVAVEL.Groups.Sites] ON [MELVAVEL.Groups.Sites].SiteId = ")
      SqlJoin.Append(TempSQB.GetQualifiedColumn("SiteId"))
      TempSQB.AppendJoin(SqlJoin.ToString)
      TempSQB.AppendWhere("[MELVAVEL.Groups.Sites].GroupId = @GroupID")

      CheckParams = New SqlClient.SqlParameter("@GroupID", Me.ID)

      SelectCommand = TempSQB.GetSelectQuery()

      Using SiteTable As DataTable = Me.Connection.ExecuteDataTable(SelectCommand, CheckParams)
        'Load the sites from the returned query results
        For Each SiteRow As DataRow In SiteTable.Rows
          Dim NewSiteObj As New Site()
          NewSiteObj.Fill(SiteRow)
          ' m_Objects is already set above, so Objects does not call LoadSites again here.
          Me.Objects.Add(NewSiteObj)
        Next
      End Using 'using
    End If
  End Sub

  Protected Overrides Sub SaveObjectCollection()
    Me.SaveSites()
  End Sub

  Public Sub SaveSites()
    ' A group whose sites were never loaded writes nothing.
    If (Not m_Objects Is Nothing) Then
      Dim Parameters As New List(Of SqlClient.SqlParameter)
      Dim Commands As New List(Of String)
      Dim OtherId As String = String.Empty
      Dim ParamCount As Integer = 0

      ' Replaces all stored links: every link row for the group is deleted, then one row is
      ' inserted per site, all in one ExecuteTransaction call. An empty list leaves the group
      ' with no sites.
      Commands.Add("DELETE FROM [MELVAVEL.Groups.Sites] WHERE GroupId = @GroupID")
      Parameters.Add(New SqlClient.SqlParameter("@GroupID", Me.ID))

      For Each Site As Site In m_Objects
        ' Each site gets its own parameter name because all commands share one parameter array.
        ' Example: two sites give @Site0 and @Site1.
        OtherId = "@Site" & ParamCount.ToString
        Commands.Add("INSERT INTO [MELVAVEL.Groups.Sites] (GroupId, SiteId) VALUES (@GroupId, " & OtherId & ")")
        Parameters.Add(New SqlClient.SqlParameter(OtherId, Site.ID))
        ParamCount += +1
      Next Site

      Me.Connection.ExecuteTransaction(Commands, Parameters.ToArray)
    End If
  End Sub

#End Region

#End Region

#Region " Overridden Delete Methods "
  Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
    Dim ReturnValue As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)
    Dim DeleteQuery As QueryInfo = New QueryInfo()
    ' The link-table delete is placed before the base queries, so the link rows go before the
    ' group's own row. It uses the same ParameterSuffix that the base queries receive.
    DeleteQuery.Queries.Add("DELETE FROM [MELVAVEL.Groups.Sites] WHERE GroupId = @GroupId" & ParameterSuffix)
    DeleteQuery.Append(ReturnValue)
    Return DeleteQuery
  End Function

#End Region

#End Region

End Class
