IF OBJECT_ID('[MELVAVEL.TaxTiers.Menu.Taxes]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.TaxTiers.Menu.Taxes] (
	[TaxTierId] uniqueidentifier NOT NULL,
	[MenuId] uniqueidentifier NOT NULL,
	[TaxNumber] int NOT NULL,
	[UseTaxRules] bit NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([TaxTierId], [MenuId], [TaxNumber])
)
