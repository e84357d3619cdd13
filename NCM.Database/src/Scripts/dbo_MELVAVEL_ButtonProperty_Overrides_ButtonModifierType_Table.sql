IF OBJECT_ID('[MELVAVEL.ButtonProperty.Overrides.ButtonModifierType]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.ButtonProperty.Overrides.ButtonModifierType] (
	[ButtonPropertyId] uniqueidentifier NOT NULL,
	[SiteId] uniqueidentifier NOT NULL,
	[ButtonModifierType] int NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ButtonPropertyId], [SiteId])
)
