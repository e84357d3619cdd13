IF OBJECT_ID('[MELVAVEL.Export.Button]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Export.Button] (
	[ExportButtonId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[SiteId] uniqueidentifier NULL,
	[ExportScreenId] uniqueidentifier NULL,
	[ButtonId] uniqueidentifier NULL,
	[CellNumber] int NULL,
	PRIMARY KEY ([ExportButtonId])
)
