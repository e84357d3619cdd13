IF OBJECT_ID('[MELVAVEL.Sites.Users.Accounts]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Sites.Users.Accounts] (
	[SiteId] uniqueidentifier NOT NULL,
	[UserId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([SiteId], [UserId])
)
