IF OBJECT_ID('[MELVAVEL.Deployment.History.MenuItem]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History.MenuItem] (
	[MenuItemId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[DeploymentHistoryId] uniqueidentifier NULL,
	[MenuItemNumber] int NULL,
	[MenuItemName] nvarchar(255) NULL,
	[MenuItemData] nvarchar(max) NULL,
	PRIMARY KEY ([MenuItemId])
)
