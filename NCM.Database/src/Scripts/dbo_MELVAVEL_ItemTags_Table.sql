IF OBJECT_ID('[MELVAVEL.ItemTags]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.ItemTags] (
	[ItemTagID] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ItemTagTypeID] uniqueidentifier NULL,
	[ItemTagName] nvarchar(255) NULL,
	[ItemTagDescription] nvarchar(255) NULL,
	[ItemTagNumber] int NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ItemTagID])
)
