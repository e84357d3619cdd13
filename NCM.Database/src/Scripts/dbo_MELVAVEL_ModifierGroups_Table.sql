IF OBJECT_ID('[MELVAVEL.ModifierGroups]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.ModifierGroups] (
	[ModifierGroupId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ModifierGroupName] nvarchar(255) NULL,
	[ModifierGroupDescription] nvarchar(255) NULL,
	[ScreenNumber] int NULL,
	[AlwaysExport] bit NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ModifierGroupId])
)
