IF OBJECT_ID('[MELVAVEL.Languages]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Languages] (
	[LanguageId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[LanguageName] nvarchar(255) NULL,
	[LanguageDescription] nvarchar(255) NULL,
	[IsDefault] bit NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([LanguageId])
)
