IF OBJECT_ID('[MELVAVEL.GetItemsWithPrices]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.GetItemsWithPrices]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.GetItemsWithPrices]
	@ConceptId uniqueidentifier,
	@IncludeDisabledItems bit = 0
AS
SELECT i.ItemId, i.ItemName, i.ItemDescription, i.ItemOverrideNumber,
	i.MajorCategoryId, mj.MajorCategoryName, i.MinorCategoryId, mi.MinorCategoryName,
	p.ProjectId, p.ProjectName, CAST(0 AS money) AS ItemPrice, i.Disabled
FROM [MELVAVEL.Items] i
LEFT OUTER JOIN [MELVAVEL.MajorCategories] mj ON mj.MajorCategoryID = i.MajorCategoryId
LEFT OUTER JOIN [MELVAVEL.MinorCategories] mi ON mi.MinorCategoryID = i.MinorCategoryId
LEFT OUTER JOIN [MELVAVEL.Projects.Items] pj ON pj.ObjectId = i.ItemId
LEFT OUTER JOIN [MELVAVEL.Projects] p ON p.ProjectId = pj.ProjectId
WHERE i.ConceptId = @ConceptId AND (@IncludeDisabledItems = 1 OR i.Disabled = 0)
ORDER BY i.ItemOverrideNumber

SELECT pr.ItemId, pr.PriceTierId, pr.ItemPrice
FROM [MELVAVEL.Items.Prices] pr
INNER JOIN [MELVAVEL.Items] i ON i.ItemId = pr.ItemId
WHERE i.ConceptId = @ConceptId AND pr.PriceLevelNumber = 1
