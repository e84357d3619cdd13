IF OBJECT_ID('[GetOrderScreen]') IS NOT NULL
DROP FUNCTION [dbo].[GetOrderScreen]
GO
CREATE FUNCTION [dbo].[GetOrderScreen] (@MenuId uniqueidentifier)
RETURNS nvarchar(max)
AS
BEGIN
	RETURN (SELECT STRING_AGG(CAST(sc.ScreenNumber AS nvarchar(10)), ',') FROM [MELVAVEL.Menus.Screens] ms
		INNER JOIN [MELVAVEL.Screens] sc ON sc.ScreenId = ms.ScreenId WHERE ms.MenuId = @MenuId)
END
