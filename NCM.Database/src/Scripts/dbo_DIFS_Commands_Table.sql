IF OBJECT_ID('[DIFS.Commands]') IS NULL
CREATE TABLE [dbo].[DIFS.Commands] (
	[CommandId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[CommandName] nvarchar(255) NULL,
	[CommandDescription] nvarchar(255) NULL,
	[CommandText] nvarchar(max) NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([CommandId])
)
