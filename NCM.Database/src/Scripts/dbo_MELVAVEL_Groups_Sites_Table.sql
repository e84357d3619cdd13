IF OBJECT_ID('[MELVAVEL.Groups.Sites]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Groups.Sites] (
	[GroupId] uniqueidentifier NOT NULL,
	[SiteId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([GroupId], [SiteId])
)
