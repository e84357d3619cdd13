IF OBJECT_ID('[MELVAVEL.ButtonProperty.Overrides.PrepSequence]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.ButtonProperty.Overrides.PrepSequence] (
	[ButtonPropertyId] uniqueidentifier NOT NULL,
	[SiteId] uniqueidentifier NOT NULL,
	[PrepSequenceId] uniqueidentifier NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ButtonPropertyId], [SiteId])
)
