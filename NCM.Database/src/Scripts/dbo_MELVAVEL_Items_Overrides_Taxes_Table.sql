IF OBJECT_ID('[MELVAVEL.Items.Overrides.Taxes]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Items.Overrides.Taxes] (
	[ItemId] uniqueidentifier NOT NULL,
	[TaxNumber] int NOT NULL,
	[ItemOverrideTax] bit NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ItemId], [TaxNumber])
)
