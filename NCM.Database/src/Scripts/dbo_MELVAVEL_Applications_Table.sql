IF OBJECT_ID('[MELVAVEL.Applications]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Applications] (
	[ApplicationID] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ApplicationName] nvarchar(255) NULL,
	[ApplicationDescription] nvarchar(255) NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ApplicationID])
)
