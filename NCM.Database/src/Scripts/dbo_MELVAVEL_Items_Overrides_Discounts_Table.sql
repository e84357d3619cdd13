IF OBJECT_ID('[MELVAVEL.Items.Overrides.Discounts]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Items.Overrides.Discounts] (
	[ItemId] uniqueidentifier NOT NULL,
	[DiscountNumber] int NOT NULL,
	[ItemOverrideDiscount] bit NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ItemId], [DiscountNumber])
)
