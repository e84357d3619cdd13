IF OBJECT_ID('[MELVAVEL.Sites.PrepSequences]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Sites.PrepSequences] (
	[SiteId] uniqueidentifier NOT NULL,
	[PrepSequenceId] uniqueidentifier NOT NULL,
	[PrepSequenceNumber] int NULL,
	[Disabled] bit NULL DEFAULT (0),
	PRIMARY KEY ([SiteId], [PrepSequenceId])
)
