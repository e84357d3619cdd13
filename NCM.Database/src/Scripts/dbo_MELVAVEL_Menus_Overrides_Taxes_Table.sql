IF OBJECT_ID('[MELVAVEL.Menus.Overrides.Taxes]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Menus.Overrides.Taxes] (
	[MenuId] uniqueidentifier NOT NULL,
	[TaxNumber] int NOT NULL,
	[MenuOverrideTax] bit NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([MenuId], [TaxNumber])
)
