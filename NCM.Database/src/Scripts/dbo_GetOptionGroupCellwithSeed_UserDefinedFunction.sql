IF OBJECT_ID('[GetOptionGroupCellwithSeed]') IS NOT NULL
DROP FUNCTION [dbo].[GetOptionGroupCellwithSeed]
GO
CREATE FUNCTION [dbo].[GetOptionGroupCellwithSeed] (@ButtonModifierId uniqueidentifier, @Seed int)
RETURNS nvarchar(max)
AS
BEGIN
	RETURN (SELECT STRING_AGG(CAST(mgb.ModifierGroupButtonSequenceNumber + @Seed AS nvarchar(10)), ',')
		FROM [MELVAVEL.Buttons.Modifiers.Buttons] bmb
		INNER JOIN [MELVAVEL.ModifierGroups.Buttons] mgb ON mgb.ModifierGroupButtonId = bmb.ModifierGroupButtonId
		WHERE bmb.ButtonModifierId = @ButtonModifierId)
END
