IF OBJECT_ID('[MELVAVEL.Export.PrepopulateOptionGroup]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.Export.PrepopulateOptionGroup]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.Export.PrepopulateOptionGroup]
	@SiteId uniqueidentifier
AS
DELETE FROM [MELVAVEL.Export.OptionGroup.Cell] WHERE SiteId = @SiteId
INSERT INTO [MELVAVEL.Export.OptionGroup.Cell] (OptionGroupCellId, SiteId, ButtonModifierId, Cells)
SELECT NEWID(), @SiteId, bm.ButtonModifierId, '' FROM [MELVAVEL.Buttons.Modifiers] bm
