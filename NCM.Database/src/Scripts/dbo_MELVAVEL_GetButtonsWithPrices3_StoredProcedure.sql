IF OBJECT_ID('[MELVAVEL.GetButtonsWithPrices3]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.GetButtonsWithPrices3]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.GetButtonsWithPrices3]
	@ConceptId uniqueidentifier,
	@IncludeDisabledButtons bit = 0
AS
SELECT b.ButtonId, b.ButtonName, b.ButtonDescription, b.ButtonType,
	CASE b.ButtonType WHEN 0 THEN 'Sales' WHEN 1 THEN 'Modifier' WHEN 2 THEN 'Modifier Function' WHEN 3 THEN 'Discount'
		WHEN 4 THEN 'Function' WHEN 5 THEN 'Coupon' WHEN 6 THEN 'Sales' WHEN 7 THEN 'Modifier Function' ELSE '' END AS ButtonTypeName,
	b.ItemId, i.ItemName, p.ProjectId, p.ProjectName, i.MajorCategoryId, i.MinorCategoryId,
	CAST(0 AS money) AS ItemPrice, b.Disabled
FROM [MELVAVEL.Buttons] b
LEFT OUTER JOIN [MELVAVEL.Items] i ON i.ItemId = b.ItemId
LEFT OUTER JOIN [MELVAVEL.Projects.Items] pj ON pj.ObjectId = b.ButtonId
LEFT OUTER JOIN [MELVAVEL.Projects] p ON p.ProjectId = pj.ProjectId
WHERE b.ConceptId = @ConceptId AND (@IncludeDisabledButtons = 1 OR b.Disabled = 0)
ORDER BY b.ButtonName

SELECT b.ButtonId, pr.ItemId, pr.PriceTierId, pr.ItemPrice
FROM [MELVAVEL.Buttons] b
INNER JOIN [MELVAVEL.Items.Prices] pr ON pr.ItemId = b.ItemId
WHERE b.ConceptId = @ConceptId AND pr.PriceLevelNumber = 1
