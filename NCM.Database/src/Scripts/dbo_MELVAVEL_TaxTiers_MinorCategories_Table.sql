IF OBJECT_ID('[MELVAVEL.TaxTiers.MinorCategories]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.TaxTiers.MinorCategories] (
	[TaxTierId] uniqueidentifier NOT NULL,
	[MinorCategoryId] uniqueidentifier NOT NULL,
	[CategoryNumber] int NULL,
	[SalesButtonItemType] int NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([TaxTierId], [MinorCategoryId])
)
