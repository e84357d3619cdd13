IF OBJECT_ID('[MELVAVEL.Deployment.History.Site.OrderScreens]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History.Site.OrderScreens] (
	[SiteId] uniqueidentifier NOT NULL,
	[OrderScreenId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([SiteId], [OrderScreenId])
)
