IF OBJECT_ID('[GetPriceForShifts]') IS NOT NULL
DROP FUNCTION [dbo].[GetPriceForShifts]
GO
CREATE FUNCTION [dbo].[GetPriceForShifts] (@ShiftTierId uniqueidentifier)
RETURNS nvarchar(max)
AS
BEGIN
	RETURN (SELECT STRING_AGG(CAST(sl.PriceNumber AS nvarchar(10)), ',') FROM [MELVAVEL.ShiftTiers.ShiftLevels] sl WHERE sl.ShiftTierId = @ShiftTierId)
END
