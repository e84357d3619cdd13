IF OBJECT_ID('[MELVAVEL.GetTieredPricing2]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.GetTieredPricing2]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.GetTieredPricing2]
	@ConceptId uniqueidentifier,
	@PriceTierId uniqueidentifier,
	@PriceTierGroupId uniqueidentifier
AS
SELECT i.ItemId, i.ItemName, i.ItemDescription, i.ItemOverrideNumber,
	mj.MajorCategoryName, mi.MinorCategoryName, i.MajorCategoryId, i.MinorCategoryId, i.ItemPriceType,
	CAST(NULL AS money) AS PriceLevelNumber1, CAST(NULL AS money) AS PriceLevelNumber2,
	CAST(NULL AS money) AS PriceLevelNumber3, CAST(NULL AS money) AS PriceLevelNumber4,
	CAST(NULL AS money) AS PriceLevelNumber5, CAST(NULL AS money) AS PriceLevelNumber6,
	CAST(NULL AS money) AS PriceLevelNumber7, CAST(NULL AS money) AS PriceLevelNumber8,
	CAST(NULL AS money) AS PriceLevelNumber9, CAST(NULL AS money) AS PriceLevelNumber10
FROM [MELVAVEL.Items] i
LEFT OUTER JOIN [MELVAVEL.MajorCategories] mj ON mj.MajorCategoryID = i.MajorCategoryId
LEFT OUTER JOIN [MELVAVEL.MinorCategories] mi ON mi.MinorCategoryID = i.MinorCategoryId
WHERE i.ConceptId = @ConceptId AND i.PriceTierGroupId = @PriceTierGroupId
ORDER BY i.ItemOverrideNumber

SELECT pr.ItemId, pr.PriceLevelNumber, pr.ItemPrice
FROM [MELVAVEL.Items.Prices] pr
INNER JOIN [MELVAVEL.Items] i ON i.ItemId = pr.ItemId
WHERE i.ConceptId = @ConceptId AND i.PriceTierGroupId = @PriceTierGroupId AND pr.PriceTierId = @PriceTierId
