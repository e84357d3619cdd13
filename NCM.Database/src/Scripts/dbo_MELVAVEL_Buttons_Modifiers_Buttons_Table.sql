IF OBJECT_ID('[MELVAVEL.Buttons.Modifiers.Buttons]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Buttons.Modifiers.Buttons] (
	[ButtonId] uniqueidentifier NOT NULL,
	[ButtonModifierId] uniqueidentifier NOT NULL,
	[ModifierGroupId] uniqueidentifier NOT NULL,
	[ModifierGroupButtonId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([ButtonId], [ButtonModifierId], [ModifierGroupId], [ModifierGroupButtonId])
)
