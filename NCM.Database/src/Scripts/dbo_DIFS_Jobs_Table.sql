IF OBJECT_ID('[DIFS.Jobs]') IS NULL
CREATE TABLE [dbo].[DIFS.Jobs] (
	[JobId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[JobName] nvarchar(255) NULL,
	[JobDescription] nvarchar(255) NULL,
	[ConceptId] uniqueidentifier NULL,
	[JobScheduledDate] datetime NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([JobId])
)
