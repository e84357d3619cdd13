IF OBJECT_ID('[MELVAVEL.Deployment.History.Site.ItemUpdates]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History.Site.ItemUpdates] (
	[SiteId] uniqueidentifier NOT NULL,
	[ItemUpdateId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([SiteId], [ItemUpdateId])
)
