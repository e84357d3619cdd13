IF OBJECT_ID('[MELVAVEL.ItemTagTypes]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.ItemTagTypes] (
	[ItemTagTypeID] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ConceptId] uniqueidentifier NULL,
	[ItemTagTypeName] nvarchar(255) NULL,
	[ItemTagTypeDescription] nvarchar(255) NULL,
	[ItemTagTypeNumber] int NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ItemTagTypeID])
)
