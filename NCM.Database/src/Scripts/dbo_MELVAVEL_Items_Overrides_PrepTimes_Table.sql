IF OBJECT_ID('[MELVAVEL.Items.Overrides.PrepTimes]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Items.Overrides.PrepTimes] (
	[ItemId] uniqueidentifier NOT NULL,
	[SiteId] uniqueidentifier NOT NULL,
	[ItemPrepMinutes] int NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ItemId], [SiteId])
)
