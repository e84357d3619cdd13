IF OBJECT_ID('[MELVAVEL.Languages.Strings]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Languages.Strings] (
	[LanguageId] uniqueidentifier NOT NULL,
	[ObjectId] uniqueidentifier NOT NULL,
	[PropertyName] nvarchar(255) NOT NULL,
	[PropertyValue] nvarchar(max) NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([LanguageId], [ObjectId], [PropertyName])
)
