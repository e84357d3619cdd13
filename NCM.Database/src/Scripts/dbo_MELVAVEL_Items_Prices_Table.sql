IF OBJECT_ID('[MELVAVEL.Items.Prices]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Items.Prices] (
	[ItemId] uniqueidentifier NOT NULL,
	[PriceTierId] uniqueidentifier NOT NULL,
	[PriceLevelNumber] int NOT NULL,
	[ItemPrice] money NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ItemId], [PriceTierId], [PriceLevelNumber])
)
