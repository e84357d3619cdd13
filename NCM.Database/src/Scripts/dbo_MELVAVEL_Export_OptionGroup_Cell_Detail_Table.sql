IF OBJECT_ID('[MELVAVEL.Export.OptionGroup.Cell.Detail]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Export.OptionGroup.Cell.Detail] (
	[OptionGroupCellId] uniqueidentifier NOT NULL,
	[CellNumber] int NOT NULL,
	PRIMARY KEY ([OptionGroupCellId], [CellNumber])
)
