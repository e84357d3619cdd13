IF OBJECT_ID('[MELVAVEL.Workstations]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Workstations] (
	[WorkstationID] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[WorkstationName] nvarchar(255) NULL,
	[WorkstationDescription] nvarchar(255) NULL,
	[HostName] nvarchar(255) NULL,
	[DeployPOSiMenuChangesToRemoteUNCPath] bit NULL,
	[DeployPOSiMenuChangesUNCPath] nvarchar(max) NULL,
	[DeployUserName] nvarchar(255) NULL,
	[DeployPassword] nvarchar(255) NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([WorkstationID])
)
