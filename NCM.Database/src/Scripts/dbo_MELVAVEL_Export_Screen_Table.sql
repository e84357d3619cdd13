IF OBJECT_ID('[MELVAVEL.Export.Screen]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Export.Screen] (
	[SiteId] uniqueidentifier NOT NULL,
	[ScreenId] uniqueidentifier NOT NULL,
	[ScreenNumber] int NULL,
	PRIMARY KEY ([SiteId], [ScreenId])
)
