IF OBJECT_ID('[MELVAVEL.Export.Button.OptionGroup]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Export.Button.OptionGroup] (
	[ExportButtonId] uniqueidentifier NOT NULL,
	[ButtonModifierId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([ExportButtonId], [ButtonModifierId])
)
