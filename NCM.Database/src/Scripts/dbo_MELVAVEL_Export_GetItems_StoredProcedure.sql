IF OBJECT_ID('[MELVAVEL.Export.GetItems]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.Export.GetItems]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.Export.GetItems]
	@SiteId uniqueidentifier = NULL,
	@GroupId uniqueidentifier = NULL,
	@ConceptId uniqueidentifier,
	@MultiSite bit = 0
AS
DECLARE @Sites TABLE (SiteId uniqueidentifier)
IF @MultiSite = 1
	INSERT INTO @Sites (SiteId) SELECT gs.SiteId FROM [MELVAVEL.Groups.Sites] gs WHERE gs.GroupId = @GroupId
ELSE
	INSERT INTO @Sites (SiteId) VALUES (@SiteId)

SELECT DISTINCT s.SiteId, i.ItemId, i.ItemName AS Description, ISNULL(i.ItemDescription, '') AS ExtendedDescription,
	ISNULL(i.ItemPriceType, 0) AS ItemPriceType, ISNULL(i.ItemDateUsageType, 0) AS ItemDateUsageType, i.ItemOverrideNumber AS ItemNumber, ISNULL(i.ItemAlternateNumber, 0) AS AlternateItemNumber,
	ISNULL(i.ItemMasterItemNumber, 0) AS MasterItem, CAST(ISNULL(i.ItemFoodCost, 0) AS money) AS Cost, CASE WHEN i.ItemFoodCostFromRecipe = 1 THEN 'Y' ELSE 'N' END AS CostFromRecipe,
	ISNULL(i.ItemBarcode, '') AS BarCode, ISNULL(pt.ItemPrepMinutes, ISNULL(i.ItemPrepMinutes, 0)) AS PrepMins,
	CAST(ISNULL(i.ItemPoints, 0) AS int) AS Points, CAST(ISNULL(i.ItemCovers, 0) AS decimal(18,4)) AS Covers,
	ISNULL(mj.MajorCategoryNumber, 0) AS MajorCategory, ISNULL(mi.MinorCategoryNumber, 0) AS MinorCategory,
	ISNULL(i.ItemReportSequence, 0) AS ReportSequence,
	CASE i.ItemUseTaxOverrides WHEN 1 THEN dbo.GetTaxFlagsOverride(i.ItemId, 1) WHEN 0 THEN dbo.GetTaxFlags(i.MinorCategoryId, st.TaxTierId, 1) ELSE 'N' END AS TaxFlag1,
	CASE i.ItemUseTaxOverrides WHEN 1 THEN dbo.GetTaxFlagsOverride(i.ItemId, 2) WHEN 0 THEN dbo.GetTaxFlags(i.MinorCategoryId, st.TaxTierId, 2) ELSE 'N' END AS TaxFlag2,
	CASE i.ItemUseTaxOverrides WHEN 1 THEN dbo.GetTaxFlagsOverride(i.ItemId, 3) WHEN 0 THEN dbo.GetTaxFlags(i.MinorCategoryId, st.TaxTierId, 3) ELSE 'N' END AS TaxFlag3,
	CASE i.ItemUseTaxOverrides WHEN 1 THEN dbo.GetTaxFlagsOverride(i.ItemId, 4) WHEN 0 THEN dbo.GetTaxFlags(i.MinorCategoryId, st.TaxTierId, 4) ELSE 'N' END AS TaxFlag4,
	CASE WHEN (i.ItemUseDiscountOverrides = 1 AND EXISTS (SELECT * FROM [MELVAVEL.Items.Overrides.Discounts] o WHERE o.ItemId = i.ItemId AND o.DiscountNumber = 1 AND o.ItemOverrideDiscount = 1))
		OR (i.ItemUseDiscountOverrides = 0 AND EXISTS (SELECT * FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] d WHERE d.DiscountTierId = st.DiscountTierId AND d.MinorCategoryId = i.MinorCategoryId AND d.DiscountNumber = 1 AND d.DiscountAllowed = 1))
		THEN 'Y' ELSE 'N' END AS DiscountFlag1,
	CASE WHEN (i.ItemUseDiscountOverrides = 1 AND EXISTS (SELECT * FROM [MELVAVEL.Items.Overrides.Discounts] o WHERE o.ItemId = i.ItemId AND o.DiscountNumber = 2 AND o.ItemOverrideDiscount = 1))
		OR (i.ItemUseDiscountOverrides = 0 AND EXISTS (SELECT * FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] d WHERE d.DiscountTierId = st.DiscountTierId AND d.MinorCategoryId = i.MinorCategoryId AND d.DiscountNumber = 2 AND d.DiscountAllowed = 1))
		THEN 'Y' ELSE 'N' END AS DiscountFlag2,
	CASE WHEN (i.ItemUseDiscountOverrides = 1 AND EXISTS (SELECT * FROM [MELVAVEL.Items.Overrides.Discounts] o WHERE o.ItemId = i.ItemId AND o.DiscountNumber = 3 AND o.ItemOverrideDiscount = 1))
		OR (i.ItemUseDiscountOverrides = 0 AND EXISTS (SELECT * FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] d WHERE d.DiscountTierId = st.DiscountTierId AND d.MinorCategoryId = i.MinorCategoryId AND d.DiscountNumber = 3 AND d.DiscountAllowed = 1))
		THEN 'Y' ELSE 'N' END AS DiscountFlag3,
	CASE WHEN (i.ItemUseDiscountOverrides = 1 AND EXISTS (SELECT * FROM [MELVAVEL.Items.Overrides.Discounts] o WHERE o.ItemId = i.ItemId AND o.DiscountNumber = 4 AND o.ItemOverrideDiscount = 1))
		OR (i.ItemUseDiscountOverrides = 0 AND EXISTS (SELECT * FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] d WHERE d.DiscountTierId = st.DiscountTierId AND d.MinorCategoryId = i.MinorCategoryId AND d.DiscountNumber = 4 AND d.DiscountAllowed = 1))
		THEN 'Y' ELSE 'N' END AS DiscountFlag4,
	CASE WHEN (i.ItemUseDiscountOverrides = 1 AND EXISTS (SELECT * FROM [MELVAVEL.Items.Overrides.Discounts] o WHERE o.ItemId = i.ItemId AND o.DiscountNumber = 5 AND o.ItemOverrideDiscount = 1))
		OR (i.ItemUseDiscountOverrides = 0 AND EXISTS (SELECT * FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] d WHERE d.DiscountTierId = st.DiscountTierId AND d.MinorCategoryId = i.MinorCategoryId AND d.DiscountNumber = 5 AND d.DiscountAllowed = 1))
		THEN 'Y' ELSE 'N' END AS DiscountFlag5,
	CASE WHEN (i.ItemUseDiscountOverrides = 1 AND EXISTS (SELECT * FROM [MELVAVEL.Items.Overrides.Discounts] o WHERE o.ItemId = i.ItemId AND o.DiscountNumber = 6 AND o.ItemOverrideDiscount = 1))
		OR (i.ItemUseDiscountOverrides = 0 AND EXISTS (SELECT * FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] d WHERE d.DiscountTierId = st.DiscountTierId AND d.MinorCategoryId = i.MinorCategoryId AND d.DiscountNumber = 6 AND d.DiscountAllowed = 1))
		THEN 'Y' ELSE 'N' END AS DiscountFlag6,
	CASE WHEN (i.ItemUseDiscountOverrides = 1 AND EXISTS (SELECT * FROM [MELVAVEL.Items.Overrides.Discounts] o WHERE o.ItemId = i.ItemId AND o.DiscountNumber = 7 AND o.ItemOverrideDiscount = 1))
		OR (i.ItemUseDiscountOverrides = 0 AND EXISTS (SELECT * FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] d WHERE d.DiscountTierId = st.DiscountTierId AND d.MinorCategoryId = i.MinorCategoryId AND d.DiscountNumber = 7 AND d.DiscountAllowed = 1))
		THEN 'Y' ELSE 'N' END AS DiscountFlag7,
	CASE WHEN (i.ItemUseDiscountOverrides = 1 AND EXISTS (SELECT * FROM [MELVAVEL.Items.Overrides.Discounts] o WHERE o.ItemId = i.ItemId AND o.DiscountNumber = 8 AND o.ItemOverrideDiscount = 1))
		OR (i.ItemUseDiscountOverrides = 0 AND EXISTS (SELECT * FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] d WHERE d.DiscountTierId = st.DiscountTierId AND d.MinorCategoryId = i.MinorCategoryId AND d.DiscountNumber = 8 AND d.DiscountAllowed = 1))
		THEN 'Y' ELSE 'N' END AS DiscountFlag8,
	CASE WHEN (i.ItemUseDiscountOverrides = 1 AND EXISTS (SELECT * FROM [MELVAVEL.Items.Overrides.Discounts] o WHERE o.ItemId = i.ItemId AND o.DiscountNumber = 9 AND o.ItemOverrideDiscount = 1))
		OR (i.ItemUseDiscountOverrides = 0 AND EXISTS (SELECT * FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] d WHERE d.DiscountTierId = st.DiscountTierId AND d.MinorCategoryId = i.MinorCategoryId AND d.DiscountNumber = 9 AND d.DiscountAllowed = 1))
		THEN 'Y' ELSE 'N' END AS DiscountFlag9,
	CASE WHEN (i.ItemUseDiscountOverrides = 1 AND EXISTS (SELECT * FROM [MELVAVEL.Items.Overrides.Discounts] o WHERE o.ItemId = i.ItemId AND o.DiscountNumber = 10 AND o.ItemOverrideDiscount = 1))
		OR (i.ItemUseDiscountOverrides = 0 AND EXISTS (SELECT * FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] d WHERE d.DiscountTierId = st.DiscountTierId AND d.MinorCategoryId = i.MinorCategoryId AND d.DiscountNumber = 10 AND d.DiscountAllowed = 1))
		THEN 'Y' ELSE 'N' END AS DiscountFlag10,
	CASE WHEN (i.ItemUseDiscountOverrides = 1 AND EXISTS (SELECT * FROM [MELVAVEL.Items.Overrides.Discounts] o WHERE o.ItemId = i.ItemId AND o.DiscountNumber = 11 AND o.ItemOverrideDiscount = 1))
		OR (i.ItemUseDiscountOverrides = 0 AND EXISTS (SELECT * FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] d WHERE d.DiscountTierId = st.DiscountTierId AND d.MinorCategoryId = i.MinorCategoryId AND d.DiscountNumber = 11 AND d.DiscountAllowed = 1))
		THEN 'Y' ELSE 'N' END AS DiscountFlag11,
	CASE WHEN (i.ItemUseDiscountOverrides = 1 AND EXISTS (SELECT * FROM [MELVAVEL.Items.Overrides.Discounts] o WHERE o.ItemId = i.ItemId AND o.DiscountNumber = 12 AND o.ItemOverrideDiscount = 1))
		OR (i.ItemUseDiscountOverrides = 0 AND EXISTS (SELECT * FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] d WHERE d.DiscountTierId = st.DiscountTierId AND d.MinorCategoryId = i.MinorCategoryId AND d.DiscountNumber = 12 AND d.DiscountAllowed = 1))
		THEN 'Y' ELSE 'N' END AS DiscountFlag12,
	CASE WHEN (i.ItemUseDiscountOverrides = 1 AND EXISTS (SELECT * FROM [MELVAVEL.Items.Overrides.Discounts] o WHERE o.ItemId = i.ItemId AND o.DiscountNumber = 13 AND o.ItemOverrideDiscount = 1))
		OR (i.ItemUseDiscountOverrides = 0 AND EXISTS (SELECT * FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] d WHERE d.DiscountTierId = st.DiscountTierId AND d.MinorCategoryId = i.MinorCategoryId AND d.DiscountNumber = 13 AND d.DiscountAllowed = 1))
		THEN 'Y' ELSE 'N' END AS DiscountFlag13,
	CASE WHEN (i.ItemUseDiscountOverrides = 1 AND EXISTS (SELECT * FROM [MELVAVEL.Items.Overrides.Discounts] o WHERE o.ItemId = i.ItemId AND o.DiscountNumber = 14 AND o.ItemOverrideDiscount = 1))
		OR (i.ItemUseDiscountOverrides = 0 AND EXISTS (SELECT * FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] d WHERE d.DiscountTierId = st.DiscountTierId AND d.MinorCategoryId = i.MinorCategoryId AND d.DiscountNumber = 14 AND d.DiscountAllowed = 1))
		THEN 'Y' ELSE 'N' END AS DiscountFlag14,
	CASE WHEN (i.ItemUseDiscountOverrides = 1 AND EXISTS (SELECT * FROM [MELVAVEL.Items.Overrides.Discounts] o WHERE o.ItemId = i.ItemId AND o.DiscountNumber = 15 AND o.ItemOverrideDiscount = 1))
		OR (i.ItemUseDiscountOverrides = 0 AND EXISTS (SELECT * FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] d WHERE d.DiscountTierId = st.DiscountTierId AND d.MinorCategoryId = i.MinorCategoryId AND d.DiscountNumber = 15 AND d.DiscountAllowed = 1))
		THEN 'Y' ELSE 'N' END AS DiscountFlag15,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 1 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price1,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 2 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price2,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 3 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price3,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 4 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price4,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 5 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price5,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 6 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price6,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 7 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price7,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 8 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price8,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 9 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price9,
	CAST(ISNULL((SELECT MAX(pr.ItemPrice) FROM [MELVAVEL.Items.Prices] pr WHERE pr.ItemId = i.ItemId AND pr.PriceLevelNumber = 10 AND (pr.PriceTierId = spt.PriceTierId OR spt.PriceTierId IS NULL)), 0) AS money) AS Price10,
	CAST(ISNULL(i.ItemStartDate, '1900-01-01') AS datetime) AS StartDate, CAST(ISNULL(i.ItemEndDate, '2099-12-31') AS datetime) AS EndDate
FROM @Sites s
INNER JOIN [MELVAVEL.Sites] st ON st.SiteId = s.SiteId
INNER JOIN [MELVAVEL.Projects.Sites] ps ON ps.SiteId = s.SiteId
INNER JOIN [MELVAVEL.Projects] p ON p.ProjectId = ps.ProjectId
INNER JOIN [MELVAVEL.Projects.Items] pj ON pj.ProjectId = ps.ProjectId
INNER JOIN [MELVAVEL.Items] i ON i.ItemId = pj.ObjectId
LEFT OUTER JOIN [MELVAVEL.MajorCategories] mj ON mj.MajorCategoryID = i.MajorCategoryId
LEFT OUTER JOIN [MELVAVEL.MinorCategories] mi ON mi.MinorCategoryID = i.MinorCategoryId
LEFT OUTER JOIN [MELVAVEL.Items.Overrides.PrepTimes] pt ON pt.ItemId = i.ItemId AND pt.SiteId = s.SiteId
LEFT OUTER JOIN [MELVAVEL.Sites.PriceTiers] spt ON spt.SiteId = s.SiteId AND spt.PriceTierGroupId = i.PriceTierGroupId
WHERE i.ConceptId = @ConceptId AND i.Disabled = 0 AND p.Disabled = 0
ORDER BY ItemNumber
