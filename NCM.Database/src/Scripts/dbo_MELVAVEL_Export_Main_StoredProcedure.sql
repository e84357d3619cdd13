IF OBJECT_ID('[MELVAVEL.Export.Main]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.Export.Main]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.Export.Main]
	@SiteId uniqueidentifier = NULL,
	@GroupId uniqueidentifier = NULL,
	@ConceptId uniqueidentifier,
	@MultiSite bit = 0,
	@ExportAllModifiers bit = 0,
	@OptimizeJigsaw bit = 0,
	@CreatedBy uniqueidentifier = NULL,
	@Version12 bit = 0
AS
DECLARE @Sites TABLE (SiteId uniqueidentifier)
IF @MultiSite = 1
	INSERT INTO @Sites (SiteId) SELECT gs.SiteId FROM [MELVAVEL.Groups.Sites] gs WHERE gs.GroupId = @GroupId
ELSE
	INSERT INTO @Sites (SiteId) VALUES (@SiteId)
DECLARE @MaxScreens int
SET @MaxScreens = 120
IF EXISTS (SELECT * FROM [MELVAVEL.Concepts] WHERE ConceptId = @ConceptId AND Enable150Screens = 1)
	SET @MaxScreens = 150

DECLARE @Screens TABLE (SiteId uniqueidentifier, ScreenId uniqueidentifier, ScreenNumber int, ScreenType int)
INSERT INTO @Screens (SiteId, ScreenId, ScreenNumber, ScreenType)
SELECT DISTINCT s.SiteId, sc.ScreenId, sc.ScreenNumber, sc.ScreenType
FROM @Sites s
INNER JOIN [MELVAVEL.Projects.Sites] ps ON ps.SiteId = s.SiteId
INNER JOIN [MELVAVEL.Projects] p ON p.ProjectId = ps.ProjectId
INNER JOIN [MELVAVEL.Projects.Items] pj ON pj.ProjectId = ps.ProjectId
INNER JOIN [MELVAVEL.Screens] sc ON sc.ScreenId = pj.ObjectId
INNER JOIN [MELVAVEL.Menus.Screens] ms ON ms.ScreenId = sc.ScreenId
INNER JOIN [MELVAVEL.Menus] m ON m.MenuId = ms.MenuId
WHERE sc.ConceptId = @ConceptId AND sc.Disabled = 0 AND m.Disabled = 0 AND p.Disabled = 0

IF EXISTS (SELECT SiteId FROM @Screens GROUP BY SiteId HAVING COUNT(*) > @MaxScreens)
	RETURN 2319

DECLARE @Groups TABLE (SiteId uniqueidentifier, ModifierGroupId uniqueidentifier)
INSERT INTO @Groups (SiteId, ModifierGroupId)
SELECT s.SiteId, mg.ModifierGroupId
FROM @Sites s, [MELVAVEL.ModifierGroups] mg
WHERE mg.ConceptId = @ConceptId AND mg.Disabled = 0
	AND (@ExportAllModifiers = 1 OR mg.AlwaysExport = 1 OR mg.ModifierGroupId IN (SELECT bm.ModifierGroupId FROM [MELVAVEL.Buttons.Modifiers] bm))

DECLARE @Cells TABLE (ExportScreenId uniqueidentifier, SiteId uniqueidentifier, CellNumber int, CellName nvarchar(255), ButtonId uniqueidentifier)
INSERT INTO @Cells (ExportScreenId, SiteId, CellNumber, CellName, ButtonId)
SELECT x.ScreenId, x.SiteId, l.ScreenLayoutRow + l.ScreenLayoutColumn * 11 + 1, ISNULL(l.ScreenLayoutName, b.ButtonName), l.ButtonId
FROM @Screens x
INNER JOIN [MELVAVEL.Screens.Layouts] l ON l.ScreenId = x.ScreenId
INNER JOIN [MELVAVEL.Buttons] b ON b.ButtonId = l.ButtonId
WHERE l.ScreenTierId IS NULL
	OR l.ScreenTierId IN (SELECT t.ScreenTierId FROM [MELVAVEL.Sites.ScreenTiers] t WHERE t.SiteId = x.SiteId)
INSERT INTO @Cells (ExportScreenId, SiteId, CellNumber, CellName, ButtonId)
SELECT g.ModifierGroupId, g.SiteId, mgb.ModifierGroupButtonSequenceNumber, b.ButtonName, b.ButtonId
FROM @Groups g
INNER JOIN [MELVAVEL.ModifierGroups.Buttons] mgb ON mgb.ModifierGroupId = g.ModifierGroupId
INNER JOIN [MELVAVEL.Buttons] b ON b.ButtonId = mgb.ButtonId

SELECT sc.ScreenName AS Title, sc.ScreenId, ISNULL(sc.ScreenNumberColumns, 0) AS NumberOfColumns,
	CAST(ISNULL(sc.ScreenShowQuantityButtons, 0) AS bit) AS ShowQuantityButtons, ISNULL(sc.ScreenNumber, 0) AS ScreenNumber,
	sc.ScreenId AS ExportScreenId, x.SiteId
FROM @Screens x
INNER JOIN [MELVAVEL.Screens] sc ON sc.ScreenId = x.ScreenId
WHERE x.ScreenType <> 1
ORDER BY ScreenNumber

SELECT mg.ModifierGroupName AS Title, CAST(NULL AS uniqueidentifier) AS ScreenId, 5 AS NumberOfColumns,
	CAST(0 AS bit) AS ShowQuantityButtons, ISNULL(mg.ScreenNumber, 0) AS ScreenNumber, mg.ModifierGroupId AS ExportScreenId, g.SiteId
FROM @Groups g
INNER JOIN [MELVAVEL.ModifierGroups] mg ON mg.ModifierGroupId = g.ModifierGroupId
ORDER BY ScreenNumber

SELECT c.ExportScreenId,
	c.SiteId,
	c.CellNumber,
	c.CellName,
	b.ButtonId,
	cp.CouponId,
	CASE WHEN b.ButtonType = 4 AND bp.ButtonFunctionType = 7 THEN 24 ELSE b.ButtonType END AS CellType,
	ISNULL(b.BitmapNumber, 0) AS BitMapNumber,
	CASE WHEN bp.ButtonIsOptionSet = 1 THEN 'Y' ELSE 'N' END AS Cell4IsAnOptionSet,
	CASE WHEN bp.ButtonAllowModifiersOptionSet = 1 THEN 'Y' ELSE 'N' END AS Cell5Cell4CanBeSet,
	CASE WHEN cp.CouponMustDecreasePrice = 1 THEN 'Y' ELSE 'N' END AS MustDecreasePrice,
	ISNULL(bp.ButtonDefaultSizeType, 0) AS CellSize,
	ISNULL(cc.ColorNumber, ISNULL(bp.ButtonDefaultColor, 0)) AS CellColor,
	CASE WHEN b.ButtonType = 5 THEN 'Y' ELSE 'N' END AS Coupon,
	CASE WHEN bp.MixModGroups = 1 THEN 'Y' ELSE 'N' END AS MixModGroups,
	'N' AS CouponHighestFree,
	CASE WHEN bp.ButtonCoversFromItemPrice = 1 THEN 'Y' ELSE 'N' END AS CoversFromAmount,
	ISNULL(bp.ButtonCustomers, 0) AS Customers,
	CASE WHEN bp.ButtonExcludeFromGratuity = 1 THEN 'Y' ELSE 'N' END AS EliminateFromGratuity,
	CASE WHEN bp.ButtonExcludeFromServiceCharge = 1 THEN 'Y' ELSE 'N' END AS EliminateFromServiceCharge,
	CASE WHEN bp.ButtonExcludeFromServiceCharge2 = 1 THEN 'Y' ELSE 'N' END AS EliminateFromServiceCharge2,
	CASE WHEN bp.ButtonExcludeGuestCheckPrint = 1 THEN 'Y' ELSE 'N' END AS ExcludeFromCheck,
	CASE WHEN bp.ButtonExcludeCoupons = 1 THEN 'Y' ELSE 'N' END AS ExcludeFromCouponValue,
	CASE WHEN bp.ButtonOneDiscountPerCheck = 1 THEN 'Y' ELSE 'N' END AS Exclusive,
	ISNULL(i.ItemOverrideNumber, 0) AS InventoryNumber,
	ISNULL(mj.MajorCategoryNumber, 0) AS MajorCategory,
	ISNULL(mi.MinorCategoryNumber, 0) AS MinorCategory,
	CASE WHEN bp.ButtonRequiresManager = 1 THEN 'Y' ELSE 'N' END AS Manager,
	CASE WHEN b.ButtonType = 1 THEN 'Y' ELSE 'N' END AS Modify,
	'N' AS ModifyMays,
	CASE WHEN bp.ButtonRequiresSeatNumber = 1 THEN 'Y' ELSE 'N' END AS MustAskSeatNumber,
	CASE WHEN bp.ButtonPreOption = 1 THEN 'Y' ELSE 'N' END AS PreOption,
	ISNULL(pc.PrepCategoryNumber, 0) AS PrepCategory,
	ISNULL(pq.PrepSequenceNumber, 0) AS PrepSequence,
	ISNULL(bp.ButtonRoutingOption, 0) AS OptionRouting,
	CASE WHEN bp.ButtonItemUsesPriceTableFile = 1 THEN 'Y' ELSE 'N' END AS Price10IsPriceTableNumber,
	ISNULL(dbo.GetPricesList(i.ItemId, spt.PriceTierId), '') AS Prices,
	CASE WHEN bp.ButtonPrintScaleLabel = 1 THEN 'Y' ELSE 'N' END AS PrintScaleLabel,
	CAST(ISNULL(cp.CouponCompQuantity, 1) AS decimal(18,4)) AS Quantity,
	CASE WHEN bp.ButtonHasReorder = 1 THEN 'Y' ELSE 'N' END AS Reorder,
	CASE WHEN bp.ButtonHasSpecialTaxes = 1 THEN 'Y' ELSE 'N' END AS SpecialTaxes,
	CASE WHEN b.ButtonType IN (0, 6) THEN 'Y' ELSE 'N' END AS MainItem,
	'N' AS CheckFileOnly,
	CASE WHEN cp.ReportAsDiscount = 1 THEN 'Y' ELSE 'N' END AS CompDiscount,
	CAST(ISNULL(cp.ShowMemo, 0) AS bit) AS ShowMemo,
	'N' AS MustRepeat,
	ISNULL(cp.ReportingDiscount, 0) AS ReportingDiscount
FROM @Cells c
INNER JOIN [MELVAVEL.Buttons] b ON b.ButtonId = c.ButtonId
INNER JOIN [MELVAVEL.Sites] st ON st.SiteId = c.SiteId
LEFT OUTER JOIN [MELVAVEL.Buttons.Properties] bp ON bp.ButtonPropertyId = b.ButtonPropertyId
LEFT OUTER JOIN [MELVAVEL.Concepts.Colors] cc ON cc.ConceptId = @ConceptId AND cc.ConceptColorNumber = bp.ButtonDefaultColor
LEFT OUTER JOIN [MELVAVEL.Coupons] cp ON cp.ButtonId = b.ButtonId
LEFT OUTER JOIN [MELVAVEL.Items] i ON i.ItemId = b.ItemId
LEFT OUTER JOIN [MELVAVEL.MajorCategories] mj ON mj.MajorCategoryID = i.MajorCategoryId
LEFT OUTER JOIN [MELVAVEL.MinorCategories] mi ON mi.MinorCategoryID = i.MinorCategoryId
LEFT OUTER JOIN [MELVAVEL.PrepCategories] pc ON pc.PrepCategoryId = bp.PrepCategoryId
LEFT OUTER JOIN [MELVAVEL.PrepSequences] pq ON pq.PrepSequenceId = bp.PrepSequenceId
LEFT OUTER JOIN [MELVAVEL.Sites.PriceTiers] spt ON spt.SiteId = c.SiteId AND spt.PriceTierGroupId = i.PriceTierGroupId
ORDER BY c.CellNumber

SELECT DISTINCT bm.ButtonId, bm.ButtonModifierId, ISNULL(bm.ButtonModifierType, 0) AS Type, ISNULL(mg.ScreenNumber, 0) AS ScreenNumber,
	ISNULL(bm.ButtonModifierSequenceNumber, 0) AS ButtonModifierSequenceNumber,
	ISNULL(dbo.GetOptionGroupCell(bm.ButtonModifierId), '') AS Cells
FROM [MELVAVEL.Buttons.Modifiers] bm
INNER JOIN [MELVAVEL.ModifierGroups] mg ON mg.ModifierGroupId = bm.ModifierGroupId
WHERE bm.ButtonId IN (SELECT c.ButtonId FROM @Cells c)
ORDER BY ButtonModifierSequenceNumber

SELECT cp.CouponId, s.SiteId,
	ISNULL((SELECT STRING_AGG(CAST(mj.MajorCategoryNumber AS nvarchar(10)), ',') FROM [MELVAVEL.Coupons.Qualifiers] q
		INNER JOIN [MELVAVEL.Coupons.Qualifiers.MajorCategories] qm ON qm.CouponQualifierId = q.CouponQualifierId
		INNER JOIN [MELVAVEL.MajorCategories] mj ON mj.MajorCategoryID = qm.MajorCategoryId WHERE q.CouponId = cp.CouponId), '') AS MajorCategory,
	ISNULL((SELECT STRING_AGG(CAST(mi.MinorCategoryNumber AS nvarchar(10)), ',') FROM [MELVAVEL.Coupons.Qualifiers] q
		INNER JOIN [MELVAVEL.Coupons.Qualifiers.MinorCategories] qm ON qm.CouponQualifierId = q.CouponQualifierId
		INNER JOIN [MELVAVEL.MinorCategories] mi ON mi.MinorCategoryID = qm.MinorCategoryId WHERE q.CouponId = cp.CouponId), '') AS MinorCategory,
	ISNULL((SELECT STRING_AGG(CAST(c.CellNumber AS nvarchar(10)), ',') FROM [MELVAVEL.Coupons.Qualifiers] q
		INNER JOIN [MELVAVEL.Coupons.Qualifiers.Buttons] qb ON qb.CouponQualifierId = q.CouponQualifierId
		INNER JOIN @Cells c ON c.ButtonId = qb.ButtonId AND c.SiteId = s.SiteId WHERE q.CouponId = cp.CouponId), '') AS Members,
	ISNULL(cp.CouponType, 0) AS Type, ISNULL(sc.ScreenNumber, 0) AS ScreenNumber
FROM @Sites s, [MELVAVEL.Coupons] cp
LEFT OUTER JOIN [MELVAVEL.Screens] sc ON sc.ScreenId = cp.ScreenId
WHERE cp.ConceptId = @ConceptId AND cp.Disabled = 0

SELECT s.SiteId, m.MenuId, m.MenuNumber, m.MenuName AS MenuTitle, ISNULL(am.MenuNumber, 0) AS AlternateMenu,
	ISNULL(m.MenuCheckPrinter, 0) AS CheckPrinter, ISNULL(cm.MenuNumber, 0) AS ContinuationMenu,
	ISNULL((SELECT CASE WHEN pr.PropertyValue IN ('IsNotAction', 'SendPrintSessionEnd') THEN 1 WHEN pr.PropertyValue IN ('NotPlayWhenSent', 'SendSessionEnd') THEN 2 WHEN pr.PropertyValue IN ('Ask', 'SendMessage') THEN 3 END FROM [MELVAVEL.Properties] pr WHERE pr.ObjectId = m.MenuId AND pr.PropertyName = 'HandHelSendOption'), 0) AS DefaultHHTSendOption,
	ISNULL((SELECT CASE pr.PropertyValue WHEN 'FastOrder' THEN 2 ELSE 1 END FROM [MELVAVEL.Properties] pr WHERE pr.ObjectId = m.MenuId AND pr.PropertyName = 'FastFoodOrderType'), 1) AS FastFoodOrderType, ISNULL(fc.CostCenterNumber, 0) AS FastOrderCostCenter, dbo.GetPropertyFlag(m.MenuId, 'IsHandHeldMenu') AS HandHeldMenu,
	CASE WHEN m.MenuJumpFirstOrderScreen = 1 THEN 'Y' ELSE 'N' END AS JumpToScreen1, ISNULL(tc.TaxCode, 0) AS TaxCode, ISNULL(mc.CostCenterNumber, 0) AS MiscTableCostCenter,
	dbo.GetPropertyFlag(m.MenuId, 'HoldPrepTicketUntilPaid') AS MiscTablePrepHeld, dbo.GetPropertyFlag(m.MenuId, 'DisableAutoComboDetect') AS NoAutoComboDetect,
	dbo.GetPropertyFlag(m.MenuId, 'DisableClubLookup') AS NoClubLookup, dbo.GetPropertyFlag(m.MenuId, 'DisableCompareToNumberInPart') AS NoCompareParty,
	dbo.GetPropertyFlag(m.MenuId, 'DisableConditionalRouting') AS NoConditionalRouting, dbo.GetPropertyFlag(m.MenuId, 'DisableForcedSeatSelection') AS NoForcedSeatSelection,
	CASE WHEN m.MenuModifyFunction = 1 THEN 'Y' ELSE 'N' END AS NoModifyFunction, dbo.GetPropertyFlag(m.MenuId, 'DisableAssignPointsToCheck') AS NoPointsOnCheck,
	dbo.GetPropertyFlag(m.MenuId, 'DisableTent') AS NoTent, dbo.GetPropertyFlag(m.MenuId, 'DisableTipLine') AS NoTipLine,
	dbo.GetPropertyFlag(m.MenuId, 'DisableTipPoolContributions') AS NoTipPoolContributions, ISNULL(m.MenuCheckCopies, 0) AS NumberOfCheckCopies,
	ISNULL(m.MenuAutoReprintCopies, 0) AS AutoReprintCopies,
	ISNULL(CASE WHEN m.MenuUseShiftOverrides = 1
		THEN (SELECT STRING_AGG(CAST(o.PriceLevelNumber AS nvarchar(10)), ',') FROM [MELVAVEL.Menus.Overrides.ShiftPrices] o WHERE o.MenuId = m.MenuId)
		ELSE dbo.GetPriceForShifts(st.ShiftTierId) END, '') AS PriceForShifts,
	ISNULL(m.MenuStationNumber, 0) AS StationNumber, dbo.GetPropertyFlag(m.MenuId, 'IsSuperFastOrder') AS SuperFastOrder,
	ISNULL(CASE WHEN m.MenuUseTaxOverrides = 1
		THEN (SELECT STRING_AGG(CASE WHEN o.MenuOverrideTax = 1 THEN 'Y' ELSE 'N' END, ',') FROM [MELVAVEL.Menus.Overrides.Taxes] o WHERE o.MenuId = m.MenuId)
		ELSE dbo.GetTaxesThatApply(m.MenuId, st.TaxTierId) END, 'N,N,N,N') AS TaxesThatApply,
	dbo.GetPropertyFlag(m.MenuId, 'UseAlternateTipLabel') AS UseAltTipLabel,
	ISNULL((SELECT CAST(pr.PropertyValue AS int) FROM [MELVAVEL.Properties] pr WHERE pr.ObjectId = m.MenuId AND pr.PropertyName = 'KitchenVideoMenuHeaderBackgroundColor'), 0) AS VDUBannerBackground,
	ISNULL((SELECT CAST(pr.PropertyValue AS int) FROM [MELVAVEL.Properties] pr WHERE pr.ObjectId = m.MenuId AND pr.PropertyName = 'KitchenVideoMenuHeaderFontColor'), 0) AS VDUBannerForeground,
	CONCAT(',', (SELECT STRING_AGG(CAST(x.ScreenNumber AS nvarchar(10)), ',') FROM [MELVAVEL.Menus.Screens] ms
		INNER JOIN @Screens x ON x.ScreenId = ms.ScreenId AND x.SiteId = s.SiteId WHERE ms.MenuId = m.MenuId)) AS OrderScreens,
	CASE WHEN m.MenuSetRegularTableCostCenterFromMenu = 1 THEN 'Y' ELSE 'N' END AS SetRegularTableCostCenterFromMenu, ISNULL(rc.CostCenterNumber, 0) AS RegularTableCostCenter
FROM @Sites s
INNER JOIN [MELVAVEL.Sites] st ON st.SiteId = s.SiteId
INNER JOIN [MELVAVEL.Projects.Sites] ps ON ps.SiteId = s.SiteId
INNER JOIN [MELVAVEL.Projects] p ON p.ProjectId = ps.ProjectId
INNER JOIN [MELVAVEL.Projects.Items] pj ON pj.ProjectId = ps.ProjectId
INNER JOIN [MELVAVEL.Menus] m ON m.MenuId = pj.ObjectId
LEFT OUTER JOIN [MELVAVEL.Menus] am ON am.MenuId = m.MenuAlternateMenuId
LEFT OUTER JOIN [MELVAVEL.Menus] cm ON cm.MenuId = m.MenuContinuedMenuId
LEFT OUTER JOIN [MELVAVEL.CostCenters] fc ON fc.CostCenterId = m.MenuFastOrderCostCenterId
LEFT OUTER JOIN [MELVAVEL.CostCenters] mc ON mc.CostCenterId = m.MenuMiscTableCostCenterId
LEFT OUTER JOIN [MELVAVEL.CostCenters] rc ON rc.CostCenterId = m.MenuOverrideTableCostCenterID
LEFT OUTER JOIN [MELVAVEL.TaxTiers.Menu.TaxeCode] tc ON tc.MenuId = m.MenuId AND tc.TaxTierId = st.TaxTierId
WHERE m.ConceptId = @ConceptId AND m.Disabled = 0 AND p.Disabled = 0
ORDER BY m.MenuNumber

EXEC [dbo].[MELVAVEL.Export.GetItems] @SiteId, @GroupId, @ConceptId, @MultiSite

SELECT e.ScreenNumber
FROM [MELVAVEL.Export.Screen] e
INNER JOIN @Sites s ON s.SiteId = e.SiteId
WHERE e.ScreenNumber NOT IN (SELECT x.ScreenNumber FROM @Screens x WHERE x.SiteId = e.SiteId)

SELECT DISTINCT CAST(CASE WHEN b.ButtonType = 5 THEN 1 ELSE 0 END AS bit) AS IsCoupon, b.ButtonId, cp.CouponId, i.ItemId,
	ISNULL(i.ItemOverrideNumber, 0) AS ItemNumber, ISNULL(i.ItemDateUsageType, 0) AS ItemDateUsageType,
	CAST(CASE WHEN b.ButtonType = 4 THEN ISNULL((SELECT MAX(x.ScreenNumber) FROM @Screens x INNER JOIN [MELVAVEL.Properties] pp ON pp.PropertyValue = x.ScreenId WHERE pp.ObjectId = b.ButtonPropertyId AND pp.PropertyName = 'AlternateScreenId' AND x.SiteId = c.SiteId), 0)
		ELSE ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 1 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) END AS money) AS Price1,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 2 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price2,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 3 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price3,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 4 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price4,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 5 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price5,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 6 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price6,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 7 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price7,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 8 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price8,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 9 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price9,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 10 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price10
FROM @Cells c
INNER JOIN [MELVAVEL.Buttons] b ON b.ButtonId = c.ButtonId
LEFT OUTER JOIN [MELVAVEL.Coupons] cp ON cp.ButtonId = b.ButtonId
LEFT OUTER JOIN [MELVAVEL.Items] i ON i.ItemId = b.ItemId
LEFT OUTER JOIN [MELVAVEL.Sites.PriceTiers] spt ON spt.SiteId = c.SiteId AND spt.PriceTierGroupId = i.PriceTierGroupId
LEFT OUTER JOIN [MELVAVEL.Buttons.Properties] bp ON bp.ButtonPropertyId = b.ButtonPropertyId
WHERE b.ButtonType IN (0, 5, 6) OR (b.ButtonType = 4 AND bp.ButtonFunctionType = 7)

DELETE FROM [MELVAVEL.Export.Screen] WHERE SiteId IN (SELECT SiteId FROM @Sites)
INSERT INTO [MELVAVEL.Export.Screen] (SiteId, ScreenId, ScreenNumber) SELECT SiteId, ScreenId, ScreenNumber FROM @Screens
RETURN 0
