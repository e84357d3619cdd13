IF OBJECT_ID('[MELVAVEL.Export.Item]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Export.Item] (
	[SiteId] uniqueidentifier NOT NULL,
	[ItemId] uniqueidentifier NOT NULL,
	[ItemNumber] int NULL,
	PRIMARY KEY ([SiteId], [ItemId])
)
