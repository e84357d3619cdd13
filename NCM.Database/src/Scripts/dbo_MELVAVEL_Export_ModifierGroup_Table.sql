IF OBJECT_ID('[MELVAVEL.Export.ModifierGroup]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Export.ModifierGroup] (
	[SiteId] uniqueidentifier NOT NULL,
	[ModifierGroupId] uniqueidentifier NOT NULL,
	[ScreenNumber] int NULL,
	PRIMARY KEY ([SiteId], [ModifierGroupId])
)
