IF OBJECT_ID('[MELVAVEL.Menus.Screens]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Menus.Screens] (
	[MenuId] uniqueidentifier NOT NULL,
	[ScreenId] uniqueidentifier NULL,
	[MenuScreenSequenceNumber] int NOT NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([MenuId], [MenuScreenSequenceNumber])
)
