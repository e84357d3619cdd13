IF OBJECT_ID('[MELVAVEL.Groups]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Groups] (
	[GroupId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[GroupName] nvarchar(255) NULL,
	[GroupDescription] nvarchar(255) NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([GroupId])
)
