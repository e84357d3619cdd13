IF OBJECT_ID('[MELVAVEL.MinorCategories]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.MinorCategories] (
	[MinorCategoryID] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[MajorCategoryID] uniqueidentifier NULL,
	[MinorCategoryName] nvarchar(255) NULL,
	[MinorCategoryDescription] nvarchar(255) NULL,
	[MinorCategoryNumber] int NULL,
	[MinorCategoryInventoryStart] int NULL,
	[MinorCategoryInventoryEnd] int NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([MinorCategoryID])
)
