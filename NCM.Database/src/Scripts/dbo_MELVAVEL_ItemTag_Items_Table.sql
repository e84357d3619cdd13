IF OBJECT_ID('[MELVAVEL.ItemTag.Items]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.ItemTag.Items] (
	[ItemTagID] uniqueidentifier NOT NULL,
	[ItemID] uniqueidentifier NOT NULL,
	PRIMARY KEY ([ItemTagID], [ItemID])
)
