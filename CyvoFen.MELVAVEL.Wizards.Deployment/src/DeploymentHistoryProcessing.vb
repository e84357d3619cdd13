Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentService
Imports System.Reflection

''' <summary>
''' Sends what a deployment delivered to each site (items, price updates, menus, screens with
''' their cells, tax rates) to the deployment history service at Concept.DeploymentHistoryUrl.
''' </summary>
Public Class DeploymentHistoryProcessing
    Implements IDisposable

    ''' <summary>
    ''' Builds one history record and adds per-site entries for every site in items.SiteList: menu
    ''' items from that site's item export and, when screens is given and has an export for the
    ''' site, item updates, menus and one order-screens record. Sites with no matching export add no
    ''' entries but still count in TotalSitesDeployed.
    ''' </summary>
    Public Sub ProcessDeploymentHistory(ByVal concept As Concept, ByVal deploymentDate As Date, ByVal effectiveDate As Date, ByVal deploymentType As String, ByVal reason As String, ByVal items As ItemExport, Optional ByVal screens As ScreenExport = Nothing)
        Dim h As MELVAVELDeploymentHistory = NewHistory(concept, deploymentDate, effectiveDate, deploymentType, reason)
        For Each site As Site In items.SiteList
            If items.ItemExports.ContainsKey(site.ID) Then
                For Each i As PosiMenuItem In items.ItemExports(site.ID)
                    ' The same id goes on the per-site link record and on the nested menu item, so
                    ' the pair matches. It is set before Copy runs, and SetValue never replaces a
                    ' non-empty Guid, so copied source values cannot overwrite it.
                    Dim id As Guid = Guid.NewGuid
                    h.MELVAVELDeploymentHistorySiteMenuItems.Add(ForSite(New MELVAVELDeploymentHistorySiteMenuItems With {.DeploymentMenuItemId = id, .MELVAVELDeploymentHistoryMenuItem = Copy(i, New MELVAVELDeploymentHistoryMenuItem With {.DeploymentMenuItemId = id})}, h, concept, site))
                Next
            End If
            If screens IsNot Nothing AndAlso screens.SiteExports.ContainsKey(site.ID) Then
                For Each i As PosiMenuItem In screens.ItemExports(site.ID)
                    Dim id As Guid = Guid.NewGuid
                    h.MELVAVELDeploymentHistorySiteItemUpdates.Add(ForSite(New MELVAVELDeploymentHistorySiteItemUpdates With {.DeploymentItemUpdateId = id, .MELVAVELDeploymentHistoryItemUpdate = Copy(i, New MELVAVELDeploymentHistoryItemUpdate With {.DeploymentItemUpdateId = id})}, h, concept, site))
                Next
                For Each m As POSitouch.Menu In screens.SiteExports(site.ID).UpdateMenus
                    Dim id As Guid = Guid.NewGuid
                    ' OrderScreens is filled from the menu's OrderScreen value, alongside whatever
                    ' Copy maps by matching property names.
                    h.MELVAVELDeploymentHistorySiteMenus.Add(ForSite(New MELVAVELDeploymentHistorySiteMenus With {.DeploymentMenuId = id, .MELVAVELDeploymentHistoryMenu = Copy(m, New MELVAVELDeploymentHistoryMenu With {.DeploymentMenuId = id, .OrderScreens = m.OrderScreen})}, h, concept, site))
                Next
                ' Exactly one order-screens record is added per site with a screen export, even
                ' when NewScreens is empty and its list stays empty.
                Dim siteScreens As New MELVAVELDeploymentHistorySiteOrderScreens With {.DeploymentOrderScreenId = Guid.NewGuid, .MELVAVELDeploymentHistoryOrderScreens = New List(Of MELVAVELDeploymentHistoryOrderScreen)}
                For Each os As POSitouch.OrderScreen In screens.SiteExports(site.ID).NewScreens
                    siteScreens.MELVAVELDeploymentHistoryOrderScreens.Add(ToHistory(os))
                Next
                h.MELVAVELDeploymentHistorySiteOrderScreens.Add(ForSite(siteScreens, h, concept, site))
            End If
        Next
        ' Counts every site in SiteList, not only those that received entries.
        h.TotalSitesDeployed = items.SiteList.Count
        Send(concept, h)
    End Sub

    ''' <summary>
    ''' A single-site deployment records only that site's tax rates, so the count is always 1.
    ''' </summary>
    Public Sub ProcessDeploymentHistory(ByVal concept As Concept, ByVal deploymentDate As Date, ByVal effectiveDate As Date, ByVal deploymentType As String, ByVal reason As String, ByVal site As Site)
        Dim h As MELVAVELDeploymentHistory = NewHistory(concept, deploymentDate, effectiveDate, deploymentType, reason)
        AddTaxRates(h, concept, site)
        h.TotalSitesDeployed = 1
        Send(concept, h)
    End Sub

    Public Sub ProcessDeploymentHistory(ByVal concept As Concept, ByVal deploymentDate As Date, ByVal effectiveDate As Date, ByVal deploymentType As String, ByVal reason As String, ByVal group As SiteGroup)
        Dim h As MELVAVELDeploymentHistory = NewHistory(concept, deploymentDate, effectiveDate, deploymentType, reason)
        ' Each site adds its own copy of its tier's rates, so two sites sharing a tier produce two
        ' sets of tax records.
        For Each site As Site In group.Sites
            AddTaxRates(h, concept, site)
        Next
        h.TotalSitesDeployed = group.Sites.Count
        Send(concept, h)
    End Sub

    Private Function NewHistory(ByVal concept As Concept, ByVal deploymentDate As Date, ByVal effectiveDate As Date, ByVal deploymentType As String, ByVal reason As String) As MELVAVELDeploymentHistory
        ' Every list starts empty, so the callers can Add without checking for Nothing. Each call
        ' gets a fresh DeploymentId, which ForSite then stamps onto every per-site record.
        Dim h As New MELVAVELDeploymentHistory With {.DeploymentId = Guid.NewGuid, .DeploymentDate = deploymentDate, .EffectiveDate = effectiveDate, .DeploymentType = deploymentType, .DeploymentReason = reason,
            .MELVAVELDeploymentHistorySiteItemUpdates = New List(Of MELVAVELDeploymentHistorySiteItemUpdates), .MELVAVELDeploymentHistorySiteMenuItems = New List(Of MELVAVELDeploymentHistorySiteMenuItems),
            .MELVAVELDeploymentHistorySiteMenus = New List(Of MELVAVELDeploymentHistorySiteMenus), .MELVAVELDeploymentHistorySiteOrderScreens = New List(Of MELVAVELDeploymentHistorySiteOrderScreens),
            .MELVAVELDeploymentHistorySiteTaxRates = New List(Of MELVAVELDeploymentHistorySiteTaxRates)}
        Dim user = TorreTo.Data.Authentication.Security.CurrentUser
        ' With no current user, the user id and name keep their defaults.
        If user IsNot Nothing Then
            h.DeploymentUserId = user.ID
            h.DeploymentUserName = user.Name
        End If
        Return h
    End Function

    Private Sub AddTaxRates(ByVal h As MELVAVELDeploymentHistory, ByVal concept As Concept, ByVal site As Site)
        ' A site without a tax rate tier adds no tax records.
        If site.TaxRateTier Is Nothing Then Return
        For Each rate As TaxRate In site.TaxRateTier.TaxRates
            Dim id As Guid = Guid.NewGuid
            ' Built by hand rather than through Copy because the source's TaxRateValue maps to
            ' Rate, and the tier id comes from the site, not the rate.
            h.MELVAVELDeploymentHistorySiteTaxRates.Add(ForSite(New MELVAVELDeploymentHistorySiteTaxRates With {.DeploymentTaxRateId = id, .MELVAVELDeploymentHistoryTaxRate = New MELVAVELDeploymentHistoryTaxRate With {
                .DeploymentTaxRateId = id, .TaxRateId = rate.ID, .TaxRateTierId = site.TaxRateTier.ID, .Name = rate.Name, .Description = rate.Description, .TaxRateNumber = rate.TaxRateNumber, .Rate = rate.TaxRateValue}}, h, concept, site))
        Next
    End Sub

    Private Function ToHistory(ByVal os As POSitouch.OrderScreen) As MELVAVELDeploymentHistoryOrderScreen
        ' Each screen and each cell gets a new id. The cell links written below repeat both ids,
        ' so the screen's id must be set before its cells are added.
        Dim hs As MELVAVELDeploymentHistoryOrderScreen = Copy(os, New MELVAVELDeploymentHistoryOrderScreen With {.DeploymentOrderScreenId = Guid.NewGuid, .MELVAVELDeploymentHistoryOrderScreenCells = New List(Of MELVAVELDeploymentHistoryOrderScreenCells)})
        For Each c As POSitouch.Cell In os.Cells
            Dim hc As MELVAVELDeploymentHistoryCell = Copy(c, New MELVAVELDeploymentHistoryCell With {.DeploymentCellId = Guid.NewGuid, .MELVAVELDeploymentHistoryCellCouponGroups = New List(Of MELVAVELDeploymentHistoryCellCouponGroups), .MELVAVELDeploymentHistoryCellOptionGroups = New List(Of MELVAVELDeploymentHistoryCellOptionGroups)})
            For Each g As POSitouch.Cell.CouponGroup In c.CouponGroups
                Dim id As Guid = Guid.NewGuid
                hc.MELVAVELDeploymentHistoryCellCouponGroups.Add(New MELVAVELDeploymentHistoryCellCouponGroups With {.DeploymentCellId = hc.DeploymentCellId, .DeploymentCouponGroupId = id, .MELVAVELDeploymentHistoryCouponGroup = Copy(g, New MELVAVELDeploymentHistoryCouponGroup With {.DeploymentCouponGroupId = id})})
            Next
            For Each g As POSitouch.Cell.OptionGroup In c.OptionGroups
                Dim id As Guid = Guid.NewGuid
                hc.MELVAVELDeploymentHistoryCellOptionGroups.Add(New MELVAVELDeploymentHistoryCellOptionGroups With {.DeploymentCellId = hc.DeploymentCellId, .DeploymentOptionGroupId = id, .MELVAVELDeploymentHistoryOptionGroup = Copy(g, New MELVAVELDeploymentHistoryOptionGroup With {.DeploymentOptionGroupId = id})})
            Next
            hs.MELVAVELDeploymentHistoryOrderScreenCells.Add(New MELVAVELDeploymentHistoryOrderScreenCells With {.DeploymentCellId = hc.DeploymentCellId, .DeploymentOrderScreenId = hs.DeploymentOrderScreenId, .MELVAVELDeploymentHistoryCell = hc})
        Next
        Return hs
    End Function

    ''' <summary>
    ''' Sets the concept, deployment and site fields that every per-site record carries.
    ''' </summary>
    Private Function ForSite(Of T)(ByVal record As T, ByVal h As MELVAVELDeploymentHistory, ByVal concept As Concept, ByVal site As Site) As T
        ' The anonymous object's property names match the per-site record's properties, so Copy
        ' moves concept, deployment and site fields by name. Properties the record lacks are
        ' skipped.
        Return Copy(New With {.ConceptId = concept.ID, .ConceptName = concept.Name, .DeploymentId = h.DeploymentId, .SiteId = site.ID, .SiteName = site.Name, .SiteNumber = site.SiteNumber}, record)
    End Function

    ''' <summary>
    ''' Copies the values of source's properties to the target's properties of the same name
    ''' (any case), converting simple types; list values such as Prices fill Price1, Price2, ...
    ''' Id properties already set on the target are kept.
    ''' </summary>
    Private Function Copy(Of T)(ByVal source As Object, ByVal target As T) As T
        ' Walks every public property of the source and writes each value to the target property
        ' of the same name.
        For Each sp As PropertyInfo In source.GetType.GetProperties
            ' Indexers are skipped because GetValue with no index arguments cannot read them.
            If sp.GetIndexParameters.Length > 0 Then Continue For
            Dim value As Object = sp.GetValue(source, Nothing)
            If TypeOf value Is IList AndAlso Not TypeOf value Is String Then
                ' Builds the numbered name prefix for a list value. "Prices" becomes Price,
                ' filling Price1, Price2 and so on. "Discounts" becomes DiscountFlag. "Taxes"
                ' loses its s to become Taxe, then TaxFlag. A list longer than the target's
                ' numbered properties loses its extra entries, because those names match no
                ' property.
                Dim prefix As String = sp.Name.TrimEnd("s"c).Replace("Discount", "DiscountFlag").Replace("Taxe", "TaxFlag")
                For i As Integer = 0 To CType(value, IList).Count - 1
                    SetValue(target, prefix & (i + 1).ToString, CType(value, IList)(i))
                Next
            Else
                SetValue(target, sp.Name, value)
            End If
        Next
        Return target
    End Function

    Private Sub SetValue(ByVal target As Object, ByVal name As String, ByVal value As Object)
        Dim p As PropertyInfo = target.GetType.GetProperty(name, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
        ' A missing or read-only property and a Nothing value are all ignored, so Nothing never
        ' clears a preset target value.
        If p Is Nothing OrElse Not p.CanWrite OrElse value Is Nothing Then Return
        ' Nullable targets convert to their underlying type. For example, an Integer 5 bound for a
        ' Nullable(Of Decimal) Price1 is converted to Decimal 5.
        Dim t As Type = If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
        ' Protects ids set beforehand: a Guid value is dropped when the target already holds a
        ' non-empty Guid.
        If TypeOf value Is Guid AndAlso p.GetValue(target, Nothing) IsNot Nothing AndAlso Not Guid.Empty.Equals(p.GetValue(target, Nothing)) Then Return
        Try
            ' Conversion uses the invariant culture. A value that cannot convert, such as text
            ' into an Integer, raises an exception that is swallowed, leaving the target property
            ' unchanged.
            p.SetValue(target, If(t.IsInstanceOfType(value), value, Convert.ChangeType(value, t, Globalization.CultureInfo.InvariantCulture)), Nothing)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Send(ByVal concept As Concept, ByVal h As MELVAVELDeploymentHistory)
        ' The binding is built in code, so no configuration entry is needed. Raising the message
        ' size limit keeps large replies from being rejected by the default limit.
        Dim binding As New ServiceModel.BasicHttpBinding With {.MaxReceivedMessageSize = Integer.MaxValue}
        ' The address comes from the concept. The call is synchronous, and any service or
        ' transport exception reaches the caller of ProcessDeploymentHistory.
        Using client As New DeploymentHistoryClient(binding, New ServiceModel.EndpointAddress(concept.DeploymentHistoryUrl))
            client.ProcessDeploymentHistory(h)
        End Using
    End Sub

    ''' <summary>
    ''' Nothing to release: each Send creates and disposes its own client.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
