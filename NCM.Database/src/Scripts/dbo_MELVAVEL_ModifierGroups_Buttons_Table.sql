IF OBJECT_ID('[MELVAVEL.ModifierGroups.Buttons]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.ModifierGroups.Buttons] (
	[ModifierGroupButtonId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ButtonId] uniqueidentifier NULL,
	[ModifierGroupId] uniqueidentifier NULL,
	[ModifierGroupButtonSequenceNumber] int NULL,
	PRIMARY KEY ([ModifierGroupButtonId])
)
