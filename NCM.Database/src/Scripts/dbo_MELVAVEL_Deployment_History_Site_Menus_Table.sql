IF OBJECT_ID('[MELVAVEL.Deployment.History.Site.Menus]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History.Site.Menus] (
	[SiteId] uniqueidentifier NOT NULL,
	[MenuId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([SiteId], [MenuId])
)
