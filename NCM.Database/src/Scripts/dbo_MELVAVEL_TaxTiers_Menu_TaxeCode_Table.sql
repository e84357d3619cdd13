IF OBJECT_ID('[MELVAVEL.TaxTiers.Menu.TaxeCode]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.TaxTiers.Menu.TaxeCode] (
	[TaxTierId] uniqueidentifier NOT NULL,
	[MenuId] uniqueidentifier NOT NULL,
	[TaxCode] int NULL,
	PRIMARY KEY ([TaxTierId], [MenuId])
)
