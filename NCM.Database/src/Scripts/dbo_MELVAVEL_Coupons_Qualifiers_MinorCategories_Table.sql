IF OBJECT_ID('[MELVAVEL.Coupons.Qualifiers.MinorCategories]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Coupons.Qualifiers.MinorCategories] (
	[CouponQualifierId] uniqueidentifier NOT NULL,
	[MinorCategoryId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([CouponQualifierId], [MinorCategoryId])
)
