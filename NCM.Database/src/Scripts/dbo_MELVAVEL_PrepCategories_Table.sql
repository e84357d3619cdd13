IF OBJECT_ID('[MELVAVEL.PrepCategories]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.PrepCategories] (
	[PrepCategoryId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[PrepCategoryNumber] int NULL,
	[PrepCategoryName] nvarchar(255) NULL,
	[PrepCategoryDescription] nvarchar(255) NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([PrepCategoryId])
)
