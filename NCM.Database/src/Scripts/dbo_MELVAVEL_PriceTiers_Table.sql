IF OBJECT_ID('[MELVAVEL.PriceTiers]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.PriceTiers] (
	[PriceTierId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[PriceTierName] nvarchar(255) NULL,
	[PriceTierDescription] nvarchar(255) NULL,
	[PriceTierGroupId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([PriceTierId])
)
