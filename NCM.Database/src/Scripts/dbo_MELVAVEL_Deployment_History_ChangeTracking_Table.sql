IF OBJECT_ID('[MELVAVEL.Deployment.History.ChangeTracking]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History.ChangeTracking] (
	[ChangeTrackingId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[DeploymentHistoryId] uniqueidentifier NULL,
	[ChangeTrackingNumber] int NULL,
	[ChangeTrackingName] nvarchar(255) NULL,
	[ChangeTrackingData] nvarchar(max) NULL,
	PRIMARY KEY ([ChangeTrackingId])
)
