IF OBJECT_ID('[MELVAVEL.Export.Update.OptionGroup.Cell]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.Export.Update.OptionGroup.Cell]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.Export.Update.OptionGroup.Cell]
	@OptionGroupCellId uniqueidentifier,
	@Cells nvarchar(max)
AS
UPDATE [MELVAVEL.Export.OptionGroup.Cell] SET Cells = @Cells WHERE OptionGroupCellId = @OptionGroupCellId
