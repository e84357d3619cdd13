IF OBJECT_ID('[MELVAVEL.Sites.PriceTiers]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Sites.PriceTiers] (
	[SiteId] uniqueidentifier NOT NULL,
	[PriceTierGroupId] uniqueidentifier NOT NULL,
	[PriceTierId] uniqueidentifier NULL,
	PRIMARY KEY ([SiteId], [PriceTierGroupId])
)
