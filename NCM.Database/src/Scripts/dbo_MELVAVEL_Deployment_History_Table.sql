IF OBJECT_ID('[MELVAVEL.Deployment.History]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History] (
	[DeploymentHistoryId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ConceptId] uniqueidentifier NULL,
	[SiteId] uniqueidentifier NULL,
	[DeploymentDate] datetime NULL,
	[DeploymentStatus] int NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([DeploymentHistoryId])
)
