IF OBJECT_ID('[MELVAVEL.Sites.ScreenTiers]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Sites.ScreenTiers] (
	[SiteId] uniqueidentifier NOT NULL,
	[ScreenTierGroupId] uniqueidentifier NOT NULL,
	[ScreenTierId] uniqueidentifier NULL,
	PRIMARY KEY ([SiteId], [ScreenTierGroupId])
)
