IF OBJECT_ID('[MELVAVEL.Export.GetButton]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.Export.GetButton]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.Export.GetButton]
	@SiteId uniqueidentifier
AS
SELECT e.ExportScreenId, e.SiteId, e.CellNumber, e.ButtonId FROM [MELVAVEL.Export.Button] e WHERE e.SiteId = @SiteId ORDER BY e.CellNumber
