IF OBJECT_ID('[MELVAVEL.Coupons.Overrides.DiscountLevels]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Coupons.Overrides.DiscountLevels] (
	[CouponId] uniqueidentifier NOT NULL,
	[DiscountTierID] uniqueidentifier NOT NULL,
	[DiscountLevelId] uniqueidentifier NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([CouponId], [DiscountTierID])
)
