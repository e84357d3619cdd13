IF OBJECT_ID('[MELVAVEL.Deployment.History.OptionGroup]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History.OptionGroup] (
	[OptionGroupId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[DeploymentHistoryId] uniqueidentifier NULL,
	[OptionGroupNumber] int NULL,
	[OptionGroupName] nvarchar(255) NULL,
	[OptionGroupData] nvarchar(max) NULL,
	PRIMARY KEY ([OptionGroupId])
)
