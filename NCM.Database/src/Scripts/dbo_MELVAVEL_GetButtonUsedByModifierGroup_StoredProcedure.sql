IF OBJECT_ID('[MELVAVEL.GetButtonUsedByModifierGroup]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.GetButtonUsedByModifierGroup]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.GetButtonUsedByModifierGroup]
	@ModifierGroupId uniqueidentifier
AS
SELECT mgb.ModifierGroupButtonId, b.ButtonId, b.ButtonName, bm.ButtonModifierId,
	CASE bm.ButtonModifierType WHEN 0 THEN 'Must Select' WHEN 1 THEN 'May Select Multiple' WHEN 2 THEN 'May Select Only One'
		WHEN 3 THEN 'May Select One' WHEN 4 THEN 'Combo' WHEN 5 THEN 'Modifier'
		WHEN 6 THEN 'Condition' WHEN 7 THEN 'Add Condition' WHEN 8 THEN 'Prompt' WHEN 9 THEN 'Combo Quantity' ELSE '' END AS Type,
	CAST(CASE WHEN bmb.ButtonId IS NULL THEN 0 ELSE 1 END AS bit) AS Status
FROM [MELVAVEL.ModifierGroups.Buttons] mgb
INNER JOIN [MELVAVEL.Buttons.Modifiers] bm ON bm.ModifierGroupId = mgb.ModifierGroupId
INNER JOIN [MELVAVEL.Buttons] b ON b.ButtonId = bm.ButtonId
LEFT OUTER JOIN [MELVAVEL.Buttons.Modifiers.Buttons] bmb ON bmb.ButtonModifierId = bm.ButtonModifierId AND bmb.ModifierGroupButtonId = mgb.ModifierGroupButtonId
WHERE mgb.ModifierGroupId = @ModifierGroupId
ORDER BY b.ButtonName

SELECT b.ButtonId, b.ButtonName, bm.ButtonModifierId,
	CASE bm.ButtonModifierType WHEN 0 THEN 'Must Select' WHEN 1 THEN 'May Select Multiple' WHEN 2 THEN 'May Select Only One'
		WHEN 3 THEN 'May Select One' WHEN 4 THEN 'Combo' WHEN 5 THEN 'Modifier'
		WHEN 6 THEN 'Condition' WHEN 7 THEN 'Add Condition' WHEN 8 THEN 'Prompt' WHEN 9 THEN 'Combo Quantity' ELSE '' END AS Type,
	CAST(1 AS bit) AS Status
FROM [MELVAVEL.Buttons.Modifiers] bm
INNER JOIN [MELVAVEL.Buttons] b ON b.ButtonId = bm.ButtonId
WHERE bm.ModifierGroupId = @ModifierGroupId
ORDER BY b.ButtonName
