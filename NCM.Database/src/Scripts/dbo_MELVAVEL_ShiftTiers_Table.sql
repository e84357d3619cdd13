IF OBJECT_ID('[MELVAVEL.ShiftTiers]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.ShiftTiers] (
	[ShiftTierId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ShiftTierName] nvarchar(255) NULL,
	[ShiftTierDescription] nvarchar(255) NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ShiftTierId])
)
