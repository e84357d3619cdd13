IF OBJECT_ID('[GetCellType]') IS NOT NULL
DROP FUNCTION [dbo].[GetCellType]
GO
CREATE FUNCTION [dbo].[GetCellType] (@ButtonId uniqueidentifier)
RETURNS int
AS
BEGIN
	RETURN (SELECT ButtonType FROM [MELVAVEL.Buttons] WHERE ButtonId = @ButtonId)
END
