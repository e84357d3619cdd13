IF OBJECT_ID('[MELVAVEL.Coupons.Qualifiers.MajorCategories]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Coupons.Qualifiers.MajorCategories] (
	[CouponQualifierId] uniqueidentifier NOT NULL,
	[MajorCategoryId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([CouponQualifierId], [MajorCategoryId])
)
