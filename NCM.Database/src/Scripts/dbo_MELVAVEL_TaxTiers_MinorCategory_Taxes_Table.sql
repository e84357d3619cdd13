IF OBJECT_ID('[MELVAVEL.TaxTiers.MinorCategory.Taxes]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.TaxTiers.MinorCategory.Taxes] (
	[TaxTierId] uniqueidentifier NOT NULL,
	[MinorCategoryId] uniqueidentifier NOT NULL,
	[TaxNumber] int NOT NULL,
	[UseTaxRules] bit NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([TaxTierId], [MinorCategoryId], [TaxNumber])
)
