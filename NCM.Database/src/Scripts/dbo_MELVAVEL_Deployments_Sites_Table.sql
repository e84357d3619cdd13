IF OBJECT_ID('[MELVAVEL.Deployments.Sites]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployments.Sites] (
	[DeploymentId] uniqueidentifier NOT NULL,
	[SiteId] uniqueidentifier NOT NULL,
	[DeploymentPackage] nvarchar(max) NULL,
	[DeploymentDate] datetime NULL,
	[DeploymentStatus] int NULL,
	[DeploymentStatusInfo] nvarchar(max) NULL,
	PRIMARY KEY ([DeploymentId], [SiteId])
)
