IF OBJECT_ID('[MELVAVEL.ModifierGroupButton.Override.PrepSequence]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.ModifierGroupButton.Override.PrepSequence] (
	[ModifierGroupId] uniqueidentifier NOT NULL,
	[ModifierGroupButtonId] uniqueidentifier NOT NULL,
	[PrepSequenceId] uniqueidentifier NULL,
	PRIMARY KEY ([ModifierGroupId], [ModifierGroupButtonId])
)
