IF OBJECT_ID('[MELVAVEL.Sites.Languages]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Sites.Languages] (
	[SiteId] uniqueidentifier NOT NULL,
	[LanguageId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([SiteId], [LanguageId])
)
