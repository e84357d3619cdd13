IF OBJECT_ID('[MELVAVEL.Export.CleanUp]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.Export.CleanUp]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.Export.CleanUp]
	@SiteId uniqueidentifier
AS
DELETE FROM [MELVAVEL.Export.Button] WHERE SiteId = @SiteId
DELETE FROM [MELVAVEL.Export.Item] WHERE SiteId = @SiteId
DELETE FROM [MELVAVEL.Export.ModifierGroup] WHERE SiteId = @SiteId
DELETE FROM [MELVAVEL.Export.ModifierGroupButton] WHERE SiteId = @SiteId
DELETE FROM [MELVAVEL.Export.ModifierGroups.Buttons] WHERE SiteId = @SiteId
DELETE FROM [MELVAVEL.Export.OptionGroup.Cell] WHERE SiteId = @SiteId
