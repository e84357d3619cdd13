IF OBJECT_ID('[MELVAVEL.TaxRateTiers.TaxRates]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.TaxRateTiers.TaxRates] (
	[TaxRateId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[TaxRateTierId] uniqueidentifier NULL,
	[TaxRateName] nvarchar(255) NULL,
	[TaxRateDescription] nvarchar(255) NULL,
	[TaxRateNumber] int NULL,
	[TaxRateValue] decimal(18,4) NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([TaxRateId])
)
