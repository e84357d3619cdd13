IF OBJECT_ID('[MELVAVEL.TaxTiers.MajorCategory.Taxes]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.TaxTiers.MajorCategory.Taxes] (
	[TaxTierId] uniqueidentifier NOT NULL,
	[MajorCategoryId] uniqueidentifier NOT NULL,
	[TaxNumber] int NOT NULL,
	[UseTaxRules] bit NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([TaxTierId], [MajorCategoryId], [TaxNumber])
)
