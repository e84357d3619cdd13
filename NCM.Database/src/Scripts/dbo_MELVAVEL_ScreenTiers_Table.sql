IF OBJECT_ID('[MELVAVEL.ScreenTiers]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.ScreenTiers] (
	[ScreenTierId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ScreenTierName] nvarchar(255) NULL,
	[ScreenTierDescription] nvarchar(255) NULL,
	[ScreenTierGroupId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ScreenTierId])
)
