IF OBJECT_ID('[MELVAVEL.Export.OptionGroup.Cell]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Export.OptionGroup.Cell] (
	[OptionGroupCellId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[SiteId] uniqueidentifier NULL,
	[ButtonModifierId] uniqueidentifier NULL,
	[Cells] nvarchar(max) NULL,
	PRIMARY KEY ([OptionGroupCellId])
)
