IF OBJECT_ID('[MELVAVEL.Deployment.History.ItemUpdate]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History.ItemUpdate] (
	[ItemUpdateId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[DeploymentHistoryId] uniqueidentifier NULL,
	[ItemUpdateNumber] int NULL,
	[ItemUpdateName] nvarchar(255) NULL,
	[ItemUpdateData] nvarchar(max) NULL,
	PRIMARY KEY ([ItemUpdateId])
)
