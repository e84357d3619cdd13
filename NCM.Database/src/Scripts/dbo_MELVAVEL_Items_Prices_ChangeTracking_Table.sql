IF OBJECT_ID('[MELVAVEL.Items.Prices.ChangeTracking]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Items.Prices.ChangeTracking] (
	[ChangeTrackingId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ChangeDate] datetime NULL,
	[UserId] uniqueidentifier NULL,
	[UserName] nvarchar(255) NULL,
	[Reason] nvarchar(max) NULL,
	[Comment] nvarchar(max) NULL,
	[PriceTierId] uniqueidentifier NULL,
	[PriceTierName] nvarchar(255) NULL,
	[ItemId] uniqueidentifier NULL,
	[ItemName] nvarchar(255) NULL,
	[ItemNumber] int NULL,
	[PriceLevel] int NULL,
	[OriginalPrice] float NULL,
	[NewPrice] float NULL,
	PRIMARY KEY ([ChangeTrackingId])
)
