IF OBJECT_ID('[MELVAVEL.Screens]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Screens] (
	[ScreenId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ScreenName] nvarchar(255) NULL,
	[ScreenDescription] nvarchar(255) NULL,
	[ScreenNumber] int NULL,
	[ScreenType] int NULL,
	[ScreenNumberColumns] int NULL,
	[ScreenNumberRows] int NULL,
	[ScreenIsTiered] bit NULL,
	[ScreenIsDailySpecial] bit NULL,
	[ScreenShowQuantityButtons] bit NULL,
	[ScreenTierGroupId] uniqueidentifier NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ScreenId])
)
