IF OBJECT_ID('[MELVAVEL.DiscountTiers]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.DiscountTiers] (
	[DiscountTierId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[DiscountTierName] nvarchar(255) NULL,
	[DiscountTierDescription] nvarchar(255) NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([DiscountTierId])
)
