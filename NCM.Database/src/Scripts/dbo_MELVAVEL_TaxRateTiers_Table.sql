IF OBJECT_ID('[MELVAVEL.TaxRateTiers]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.TaxRateTiers] (
	[TaxRateTierId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[TaxRateTierName] nvarchar(255) NULL,
	[TaxRateTierDescription] nvarchar(255) NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([TaxRateTierId])
)
