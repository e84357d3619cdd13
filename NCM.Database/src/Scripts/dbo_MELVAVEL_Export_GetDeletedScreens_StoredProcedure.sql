IF OBJECT_ID('[MELVAVEL.Export.GetDeletedScreens]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.Export.GetDeletedScreens]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.Export.GetDeletedScreens]
	@SiteId uniqueidentifier
AS
SELECT e.ScreenNumber FROM [MELVAVEL.Export.Screen] e
LEFT OUTER JOIN [MELVAVEL.Screens] sc ON sc.ScreenId = e.ScreenId
WHERE e.SiteId = @SiteId AND (sc.ScreenId IS NULL OR sc.Disabled = 1)
