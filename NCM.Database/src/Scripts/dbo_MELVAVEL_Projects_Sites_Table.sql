IF OBJECT_ID('[MELVAVEL.Projects.Sites]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Projects.Sites] (
	[ProjectId] uniqueidentifier NOT NULL,
	[SiteId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([ProjectId], [SiteId])
)
