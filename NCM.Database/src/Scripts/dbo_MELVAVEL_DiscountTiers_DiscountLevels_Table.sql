IF OBJECT_ID('[MELVAVEL.DiscountTiers.DiscountLevels]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.DiscountTiers.DiscountLevels] (
	[DiscountLevelId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[DiscountTierId] uniqueidentifier NULL,
	[DiscountLevelName] nvarchar(255) NULL,
	[DiscountLevelDescription] nvarchar(255) NULL,
	[DiscountLevelNumber] int NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([DiscountLevelId])
)
