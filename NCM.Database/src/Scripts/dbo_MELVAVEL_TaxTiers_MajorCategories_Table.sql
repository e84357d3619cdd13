IF OBJECT_ID('[MELVAVEL.TaxTiers.MajorCategories]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.TaxTiers.MajorCategories] (
	[TaxTierId] uniqueidentifier NOT NULL,
	[MajorCategoryId] uniqueidentifier NOT NULL,
	[CategoryNumber] int NULL,
	[SalesButtonItemType] int NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([TaxTierId], [MajorCategoryId])
)
