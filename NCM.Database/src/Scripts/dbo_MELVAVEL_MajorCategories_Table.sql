IF OBJECT_ID('[MELVAVEL.MajorCategories]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.MajorCategories] (
	[MajorCategoryID] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ConceptId] uniqueidentifier NULL,
	[MajorCategoryName] nvarchar(255) NULL,
	[MajorCategoryDescription] nvarchar(255) NULL,
	[MajorCategoryNumber] int NULL,
	[MajorCategoryInventoryStart] int NULL,
	[MajorCategoryInventoryEnd] int NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([MajorCategoryID])
)
