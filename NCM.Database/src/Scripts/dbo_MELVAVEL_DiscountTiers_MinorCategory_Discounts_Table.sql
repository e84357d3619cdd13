IF OBJECT_ID('[MELVAVEL.DiscountTiers.MinorCategory.Discounts]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.DiscountTiers.MinorCategory.Discounts] (
	[DiscountTierId] uniqueidentifier NOT NULL,
	[MinorCategoryId] uniqueidentifier NOT NULL,
	[CategoryNumber] int NULL,
	[DiscountNumber] int NOT NULL,
	[DiscountAllowed] bit NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([DiscountTierId], [MinorCategoryId], [DiscountNumber])
)
