IF OBJECT_ID('[GetOptionGroupCell]') IS NOT NULL
DROP FUNCTION [dbo].[GetOptionGroupCell]
GO
CREATE FUNCTION [dbo].[GetOptionGroupCell] (@ButtonModifierId uniqueidentifier)
RETURNS nvarchar(max)
AS
BEGIN
	RETURN (SELECT STRING_AGG(CAST(mgb.ModifierGroupButtonSequenceNumber + 0 AS nvarchar(10)), ',')
		FROM [MELVAVEL.Buttons.Modifiers.Buttons] bmb
		INNER JOIN [MELVAVEL.ModifierGroups.Buttons] mgb ON mgb.ModifierGroupButtonId = bmb.ModifierGroupButtonId
		WHERE bmb.ButtonModifierId = @ButtonModifierId)
END
