IF OBJECT_ID('[DIFS.Tasks]') IS NULL
CREATE TABLE [dbo].[DIFS.Tasks] (
	[TaskId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[TaskName] nvarchar(255) NULL,
	[TaskDescription] nvarchar(255) NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([TaskId])
)
