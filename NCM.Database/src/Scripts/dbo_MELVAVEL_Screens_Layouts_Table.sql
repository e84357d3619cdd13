IF OBJECT_ID('[MELVAVEL.Screens.Layouts]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Screens.Layouts] (
	[ScreenLayoutId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ScreenLayoutName] nvarchar(255) NULL,
	[ScreenId] uniqueidentifier NULL,
	[ScreenTierId] uniqueidentifier NULL,
	[ScreenLayoutRow] int NULL,
	[ScreenLayoutColumn] int NULL,
	[ButtonId] uniqueidentifier NULL,
	[ButtonPropertiesId] uniqueidentifier NULL,
	PRIMARY KEY ([ScreenLayoutId])
)
