IF OBJECT_ID('[MELVAVEL.GetButtonModifiersWithPrices]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.GetButtonModifiersWithPrices]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.GetButtonModifiersWithPrices]
	@ConceptId uniqueidentifier,
	@ModifierGroupId uniqueidentifier
AS
SELECT b.ButtonId, b.ButtonName, b.ButtonDescription, b.ButtonType,
	CASE b.ButtonType WHEN 1 THEN 'Modifier' ELSE 'Modifier Function' END AS ButtonTypeName,
	CASE bp.ButtonModifierType WHEN 0 THEN 'Must Select' WHEN 1 THEN 'May Select Multiple' WHEN 2 THEN 'May Select Only One'
		WHEN 3 THEN 'May Select One' WHEN 4 THEN 'Combo' WHEN 5 THEN 'Modifier'
		WHEN 6 THEN 'Condition' WHEN 7 THEN 'Add Condition' WHEN 8 THEN 'Prompt' WHEN 9 THEN 'Combo Quantity' ELSE '' END AS ModifierTypeName,
	mgb.ModifierGroupButtonId,
	CAST(CASE WHEN mgb.ModifierGroupButtonId IS NULL THEN 0 ELSE 1 END AS bit) AS [Select],
	b.ItemId, i.ItemName, i.MajorCategoryId, i.MinorCategoryId, p.ProjectId, p.ProjectName,
	CAST(0 AS money) AS ItemPrice
FROM [MELVAVEL.Buttons] b
LEFT OUTER JOIN [MELVAVEL.Buttons.Properties] bp ON bp.ButtonPropertyId = b.ButtonPropertyId
LEFT OUTER JOIN [MELVAVEL.ModifierGroups.Buttons] mgb ON mgb.ButtonId = b.ButtonId AND mgb.ModifierGroupId = @ModifierGroupId
LEFT OUTER JOIN [MELVAVEL.Items] i ON i.ItemId = b.ItemId
LEFT OUTER JOIN [MELVAVEL.Projects.Items] pj ON pj.ObjectId = b.ButtonId
LEFT OUTER JOIN [MELVAVEL.Projects] p ON p.ProjectId = pj.ProjectId
WHERE b.ConceptId = @ConceptId AND b.ButtonType IN (1, 2, 7)
	AND (b.Disabled = 0 OR mgb.ModifierGroupButtonId IS NOT NULL)
ORDER BY b.ButtonName

SELECT pr.ItemId, b.ButtonId, pr.PriceTierId, pr.ItemPrice
FROM [MELVAVEL.Buttons] b
INNER JOIN [MELVAVEL.Items.Prices] pr ON pr.ItemId = b.ItemId
WHERE b.ConceptId = @ConceptId AND b.ButtonType IN (1, 2, 7) AND pr.PriceLevelNumber = 1
