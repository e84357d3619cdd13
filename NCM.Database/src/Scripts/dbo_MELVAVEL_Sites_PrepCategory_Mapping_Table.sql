IF OBJECT_ID('[MELVAVEL.Sites.PrepCategory.Mapping]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Sites.PrepCategory.Mapping] (
	[SiteId] uniqueidentifier NOT NULL,
	[PrepCategoryId] uniqueidentifier NOT NULL,
	[SitePrepCategoryId] uniqueidentifier NULL,
	PRIMARY KEY ([SiteId], [PrepCategoryId])
)
