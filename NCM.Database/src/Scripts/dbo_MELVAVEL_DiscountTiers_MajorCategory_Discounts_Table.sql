IF OBJECT_ID('[MELVAVEL.DiscountTiers.MajorCategory.Discounts]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.DiscountTiers.MajorCategory.Discounts] (
	[DiscountTierId] uniqueidentifier NOT NULL,
	[MajorCategoryId] uniqueidentifier NOT NULL,
	[CategoryNumber] int NULL,
	[DiscountNumber] int NOT NULL,
	[DiscountAllowed] bit NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([DiscountTierId], [MajorCategoryId], [DiscountNumber])
)
