IF OBJECT_ID('[MELVAVEL.ButtonProperty.Overrides.PrepCategory]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.ButtonProperty.Overrides.PrepCategory] (
	[ButtonPropertyId] uniqueidentifier NOT NULL,
	[SiteId] uniqueidentifier NOT NULL,
	[PrepCategoryId] uniqueidentifier NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ButtonPropertyId], [SiteId])
)
