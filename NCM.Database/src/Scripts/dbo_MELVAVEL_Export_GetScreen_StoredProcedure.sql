IF OBJECT_ID('[MELVAVEL.Export.GetScreen]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.Export.GetScreen]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.Export.GetScreen]
	@SiteId uniqueidentifier
AS
SELECT e.SiteId, e.ScreenId, e.ScreenNumber FROM [MELVAVEL.Export.Screen] e WHERE e.SiteId = @SiteId ORDER BY e.ScreenNumber
