IF OBJECT_ID('[MELVAVEL.Coupons.Qualifiers.DiscountLevels]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Coupons.Qualifiers.DiscountLevels] (
	[CouponQualifierId] uniqueidentifier NOT NULL,
	[DiscountLevelId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([CouponQualifierId], [DiscountLevelId])
)
