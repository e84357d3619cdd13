IF OBJECT_ID('[MELVAVEL.Projects]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Projects] (
	[ProjectId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ProjectName] nvarchar(255) NULL,
	[ProjectDescription] nvarchar(255) NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ProjectId])
)
