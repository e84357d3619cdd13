IF OBJECT_ID('[MELVAVEL.TaxTier.Item.Override.Tax]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.TaxTier.Item.Override.Tax] (
	[TaxTierId] uniqueidentifier NOT NULL,
	[ItemId] uniqueidentifier NOT NULL,
	[Override] bit NULL,
	[TaxNumber] int NOT NULL,
	[UseTaxRules] bit NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([TaxTierId], [ItemId], [TaxNumber])
)
