IF OBJECT_ID('[MELVAVEL.Deployment.History.OrderScreen]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History.OrderScreen] (
	[OrderScreenId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[DeploymentHistoryId] uniqueidentifier NULL,
	[OrderScreenNumber] int NULL,
	[OrderScreenName] nvarchar(255) NULL,
	[OrderScreenData] nvarchar(max) NULL,
	PRIMARY KEY ([OrderScreenId])
)
