IF OBJECT_ID('[MELVAVEL.Buttons.Modifiers]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Buttons.Modifiers] (
	[ButtonModifierId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ButtonId] uniqueidentifier NULL,
	[ModifierGroupId] uniqueidentifier NULL,
	[ButtonModifierSequenceNumber] int NULL,
	[ButtonModifierType] int NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ButtonModifierId])
)
