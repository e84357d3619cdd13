IF OBJECT_ID('[MELVAVEL.ShiftTiers.ShiftLevels]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.ShiftTiers.ShiftLevels] (
	[ShiftLevelId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ShiftTierId] uniqueidentifier NULL,
	[ShiftLevelName] nvarchar(255) NULL,
	[ShiftLevelDescription] nvarchar(255) NULL,
	[ShiftLevelNumber] int NULL,
	[PriceNumber] int NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ShiftLevelId])
)
