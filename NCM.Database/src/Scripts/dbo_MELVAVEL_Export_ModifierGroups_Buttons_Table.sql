IF OBJECT_ID('[MELVAVEL.Export.ModifierGroups.Buttons]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Export.ModifierGroups.Buttons] (
	[SiteId] uniqueidentifier NOT NULL,
	[ModifierGroupId] uniqueidentifier NOT NULL,
	[ButtonId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([SiteId], [ModifierGroupId], [ButtonId])
)
