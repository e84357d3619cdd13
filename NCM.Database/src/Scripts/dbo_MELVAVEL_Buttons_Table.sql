IF OBJECT_ID('[MELVAVEL.Buttons]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Buttons] (
	[ButtonId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ButtonName] nvarchar(255) NULL,
	[ButtonDescription] nvarchar(255) NULL,
	[BitmapNumber] int NULL,
	[ButtonType] int NULL,
	[ItemId] uniqueidentifier NULL,
	[ButtonPropertyId] uniqueidentifier NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ButtonId])
)
