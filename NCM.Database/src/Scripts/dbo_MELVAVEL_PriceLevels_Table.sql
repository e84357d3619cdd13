IF OBJECT_ID('[MELVAVEL.PriceLevels]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.PriceLevels] (
	[PriceLevelId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[PriceLevelName] nvarchar(255) NULL,
	[PriceLevelDescription] nvarchar(255) NULL,
	[PriceLevelNumber] int NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([PriceLevelId])
)
