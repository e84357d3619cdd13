IF OBJECT_ID('[MELVAVEL.Export.GetUpdatedItems]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.Export.GetUpdatedItems]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.Export.GetUpdatedItems]
	@SiteId uniqueidentifier
AS
SELECT i.ItemId, i.ItemOverrideNumber AS ItemNumber, i.ItemDateUsageType FROM [MELVAVEL.Export.Item] e
INNER JOIN [MELVAVEL.Items] i ON i.ItemId = e.ItemId
WHERE e.SiteId = @SiteId
