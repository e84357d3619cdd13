IF OBJECT_ID('[MELVAVEL.Deployments]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployments] (
	[DeploymentId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[DeploymentName] nvarchar(255) NULL,
	[ProjectId] uniqueidentifier NULL,
	[DeploymentScheduledDate] datetime NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([DeploymentId])
)
