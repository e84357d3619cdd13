IF OBJECT_ID('[MELVAVEL.Menus.Overrides.ShiftPrices]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Menus.Overrides.ShiftPrices] (
	[MenuId] uniqueidentifier NOT NULL,
	[ShiftNumber] int NOT NULL,
	[PriceLevelNumber] int NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([MenuId], [ShiftNumber])
)
