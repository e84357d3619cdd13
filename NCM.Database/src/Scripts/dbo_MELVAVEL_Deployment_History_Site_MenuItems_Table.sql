IF OBJECT_ID('[MELVAVEL.Deployment.History.Site.MenuItems]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History.Site.MenuItems] (
	[SiteId] uniqueidentifier NOT NULL,
	[MenuItemId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([SiteId], [MenuItemId])
)
