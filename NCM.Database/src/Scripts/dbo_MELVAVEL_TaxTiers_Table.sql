IF OBJECT_ID('[MELVAVEL.TaxTiers]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.TaxTiers] (
	[TaxTierId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[TaxTierName] nvarchar(255) NULL,
	[TaxTierDescription] nvarchar(255) NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([TaxTierId])
)
