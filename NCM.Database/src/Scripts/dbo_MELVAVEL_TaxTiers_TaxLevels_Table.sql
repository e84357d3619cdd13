IF OBJECT_ID('[MELVAVEL.TaxTiers.TaxLevels]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.TaxTiers.TaxLevels] (
	[TaxLevelId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[TaxTierId] uniqueidentifier NULL,
	[TaxLevelName] nvarchar(255) NULL,
	[TaxLevelDescription] nvarchar(255) NULL,
	[TaxLevelNumber] int NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([TaxLevelId])
)
