IF OBJECT_ID('[MELVAVEL.PriceTierGroups]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.PriceTierGroups] (
	[PriceTierGroupId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[PriceTierGroupName] nvarchar(255) NULL,
	[PriceTierGroupDescription] nvarchar(255) NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([PriceTierGroupId])
)
