IF OBJECT_ID('[MELVAVEL.Deployment.History.Menu]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History.Menu] (
	[MenuId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[DeploymentHistoryId] uniqueidentifier NULL,
	[MenuNumber] int NULL,
	[MenuName] nvarchar(255) NULL,
	[MenuData] nvarchar(max) NULL,
	PRIMARY KEY ([MenuId])
)
