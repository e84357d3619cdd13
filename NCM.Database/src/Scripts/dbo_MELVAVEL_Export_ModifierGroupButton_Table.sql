IF OBJECT_ID('[MELVAVEL.Export.ModifierGroupButton]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Export.ModifierGroupButton] (
	[SiteId] uniqueidentifier NOT NULL,
	[ModifierGroupButtonId] uniqueidentifier NOT NULL,
	[CellNumber] int NULL,
	PRIMARY KEY ([SiteId], [ModifierGroupButtonId])
)
