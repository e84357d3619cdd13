Imports System.ComponentModel
Imports TorreTo.Data
Imports TorreTo.Data.Connectivity
Imports System.Data.SqlClient
#Region "PriceTierGroup"
''' <summary>
''' A group of price tiers within a concept. A site is assigned at most one tier from each
''' group.
''' </summary>
Public Class PriceTierGroup
    Inherits ConceptObject
#Region "PriceTierGroup Member Variables and Properties"

    Private m_PriceTiers As NamedTimestampedObjectList(Of PriceTier) = Nothing

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal GroupName As String)
        MyBase.New(GroupName)
    End Sub

    Public Sub New(ByVal GroupID As Guid)
        MyBase.New(GroupID)
    End Sub

    Public Sub New(ByVal SourceObject As PriceTierGroup)
        Copy(SourceObject)
    End Sub

    Friend Sub New(ByVal ThisConceptID As Guid, ByVal SourceObject As PriceTierGroup)
        Copy(SourceObject)
        ConceptID = ThisConceptID
    End Sub

    Friend Sub New(ByVal ThisConceptID As Guid, ByVal GroupName As String)
        Me.New(GroupName)
        ConceptID = ThisConceptID
    End Sub

    ''' <summary>
    ''' Collection of Price Tier objects
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(True)> _
    <DescriptionAttribute("Collection of Price Tier objects")> _
    <CategoryAttribute("Default")> _
    Public ReadOnly Property PriceTiers() As NamedTimestampedObjectList(Of PriceTier)
        Get
            ' Tiers are loaded on first access. Their item prices load only when each tier's
            ' Items is read.
            If m_PriceTiers Is Nothing Then LoadPriceTiers()
            Return m_PriceTiers
        End Get
    End Property

#End Region

#Region "Append Tier methods"

    Public Function AppendPriceTier(ByVal Name As String) As PriceTier
        ' The new tier takes this group's ID as its parent and is added to PriceTiers.
        ' CreatePriceTier, by contrast, returns a tier without adding it.
        Return PriceTiers.Add(New PriceTier(ID, Name, True))
    End Function

    Public Function AppendPriceTier(ByVal SourcePriceTier As PriceTier) As PriceTier
        Return PriceTiers.Add(New PriceTier(ID, SourcePriceTier))
    End Function

#End Region
#Region "Get Site Tier methods"
    ''' <summary>
    ''' This function returns a dictionary of the sites and their corresponding pricetiers.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSiteTiers() As Dictionary(Of Site, PriceTier)
        Dim returnValues As New Dictionary(Of Site, PriceTier)
        For Each tmpSite As Site In MyBase.Concept.Sites
            ' Groups are matched by ID because a site's keys can be different instances of the
            ' same group.
            For Each tierGroup As PriceTierGroup In tmpSite.PriceTiers.Keys
                If tierGroup.ID = Me.ID Then
                    ' Sites that have no tier from this group are left out of the result.
                    returnValues.Add(tmpSite, tmpSite.PriceTiers.Item(tierGroup))
                    Exit For
                End If
            Next
        Next
        Return returnValues
    End Function

    ''' <summary>
    ''' Gets the price tier of this group that is assigned to the specified site
    ''' </summary>
    ''' <param name="targetSite"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSiteTier(ByVal targetSite As Site) As PriceTier
        Dim returnValue As PriceTier = Nothing
        ' Returns Nothing for a null or unsaved site, or for a site with no tier from this
        ' group. Sites are matched by ID, not by reference.
        If (Not (targetSite Is Nothing) AndAlso targetSite.ID <> Guid.Empty) Then
            For Each tmpSite As Site In GetSiteTiers.Keys
                If tmpSite.ID = targetSite.ID Then
                    returnValue = GetSiteTiers()(tmpSite)
                    Exit For
                End If
            Next
        End If
        Return returnValue
    End Function

    ''' <summary>
    ''' This method will return a boolean that indicates whether or not the PriceTier that was passed matches the price tier for the site. 
    ''' </summary>
    ''' <param name="pt">PriceTier object</param>
    ''' <returns>returnValue boolean that indicates if the PriceTier matches. </returns>
    ''' <remarks>This method is meant to be called when we are about to delete a PriceTier. We do not want to delete a PriceTier that is associated to the current site.</remarks>
    Public Function CheckSiteTiers(ByVal pt As PriceTier) As Boolean
        ' pt must not be Nothing. Returns True when any site in the concept is assigned this
        ' tier.
        Dim returnValue As Boolean = False
        Dim tmpTier As New PriceTier
        For Each tmpTier In GetSiteTiers.Values
            If tmpTier.ID = pt.ID Then
                returnValue = True
                Exit For
            End If
        Next
        Return returnValue
    End Function

#End Region
#Region "Create Price Tier Methods"
    ''' <summary>
    ''' Creates a new price tier object that is a child of the price tier group and optional initializes it
    ''' with default values for prices.
    ''' </summary>
    ''' <param name="CreateDefaultPrices"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreatePriceTier(Optional ByVal CreateDefaultPrices As Boolean = False) As PriceTier
        Return New PriceTier(ID, "Default Price Tier", CreateDefaultPrices)
    End Function

    ''' <summary>
    ''' Creates a new tier object that is a child of the price tier group and optionally
    ''' initialized with default values for prices.
    ''' </summary>
    ''' <param name="CreateDefaultPrices"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreatePriceTier(ByVal Name As String, Optional ByVal CreateDefaultPrices As Boolean = False) As PriceTier
        Return New PriceTier(ID, Name, CreateDefaultPrices)
    End Function

    Public Function CreatePriceTier(ByVal SourcePriceTier As PriceTier) As PriceTier
        Return New PriceTier(ID, SourcePriceTier)
    End Function

#End Region
#Region "Save and Load associated objects"

    Public Overrides Sub LoadAssociatedObjects()
        MyBase.LoadAssociatedObjects()
        LoadPriceTiers()
    End Sub

    Public Overrides Sub SaveAssociatedObjects()
        MyBase.SaveAssociatedObjects()
        SavePriceTiers()
    End Sub

    Public Overrides Sub DeleteAssociatedObjects()
        MyBase.DeleteAssociatedObjects()
        ' Reading PriceTiers may load the tiers from the database first, so every stored tier
        ' is deleted.
        PriceTiers.Delete()
    End Sub

    ''' <summary>
    ''' LoadAssociatedObjects makes each tier load its item prices now rather than on first
    ''' access.
    ''' </summary>
    Public Sub LoadPriceTiers(Optional ByVal LoadAssociatedObjects As Boolean = False)
        If m_PriceTiers Is Nothing Then
            m_PriceTiers = New NamedTimestampedObjectList(Of PriceTier)
        Else
            m_PriceTiers.Clear()
        End If
        If Me.ID <> Guid.Empty Then
            Dim query As String = String.Empty
            Dim priceObject As New PriceTier      'Create a new price tier object from which to get the query builder
            Dim QB As QueryBuilder = priceObject.QueryBuilder
            Dim pID As SqlClient.SqlParameter = Nothing
            QB.AppendWhere(QB.GetQualifiedColumn("PriceTierGroupId") + " = @PriceTierGroupId")
            QB.AppendOrderBy("PriceTierName")

            pID = New SqlClient.SqlParameter("@PriceTierGroupId", Me.ID)
            query = QB.GetSelectQuery

            Using dt As DataTable = Me.Connection.ExecuteDataTable(query, pID)
                For Each dr As DataRow In dt.Rows
                    Dim o As New PriceTier
                    o.Fill(dr)
                    If LoadAssociatedObjects Then o.LoadAssociatedObjects()
                    m_PriceTiers.Add(o)
                Next
            End Using
        End If
    End Sub

    Public Sub SavePriceTiers()
        If Not m_PriceTiers Is Nothing Then
            ' The tiers are saved before their item prices, so a new tier has its ID when
            ' SaveItemPrices stamps it on the prices.
            m_PriceTiers.Save(Me.ID)
            For Each t As PriceTier In m_PriceTiers
                'Save the item prices for each Tier object
                t.SaveItemPrices()
            Next
        End If
    End Sub

#End Region

#Region "Delete support"

    Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
        Dim QI As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)
        Dim DQI As New QueryInfo
        Dim t As Integer
        ' Site links for the whole group go first, then each tier's rows, then the group row
        ' itself.
        DQI.Queries.Add("DELETE From [MELVAVEL.Sites.PriceTiers] Where PriceTierGroupId = @PriceTierGroupId" + ParameterSuffix)

        t = 0
        For Each tier As PriceTier In PriceTiers
            ' Each tier gets its own suffix so parameter names do not collide. Example: with
            ' an empty outer suffix, the second tier uses @PriceTierIdPT1.
            DQI.Append(tier.GetDeleteQueryInfo("PT" + t.ToString + ParameterSuffix))
            t += 1
        Next

        DQI.Append(QI)
        Return DQI
    End Function

#End Region
    ''' <summary>
    ''' Shared by all PriceTierGroup instances and built once, on first use.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing
    Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then m_QueryBuilder = CreatePrivateQueryBuilder()
            Return m_QueryBuilder
        End Get
    End Property

    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        Dim QB As New QueryBuilder(MyBase.BaseQueryBuilder)
        With QB
            .Table = "MELVAVEL.PriceTierGroups"
            .Schema.Rows.Add("PriceTierGroupId", "ID", ColumnFlags.Identity + ColumnFlags.PrimaryKey + ColumnFlags.Unique + ColumnFlags.NotNull)
            .Schema.Rows.Add("PriceTierGroupName", "Name")
            .Schema.Rows.Add("PriceTierGroupDescription", "Description")
        End With

        Return QB
    End Function


End Class
#End Region
