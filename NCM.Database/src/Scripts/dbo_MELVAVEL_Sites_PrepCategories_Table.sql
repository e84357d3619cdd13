IF OBJECT_ID('[MELVAVEL.Sites.PrepCategories]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Sites.PrepCategories] (
	[SitePrepCategoryId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[SiteId] uniqueidentifier NULL,
	[SitePrepCategoryNumber] int NULL,
	[SitePrepCategoryName] nvarchar(255) NULL,
	[SitePrepCategoryDescription] nvarchar(255) NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([SitePrepCategoryId])
)
