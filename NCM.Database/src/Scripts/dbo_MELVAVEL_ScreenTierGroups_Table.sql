IF OBJECT_ID('[MELVAVEL.ScreenTierGroups]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.ScreenTierGroups] (
	[ScreenTierGroupId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ScreenTierGroupName] nvarchar(255) NULL,
	[ScreenTierGroupDescription] nvarchar(255) NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ScreenTierGroupId])
)
