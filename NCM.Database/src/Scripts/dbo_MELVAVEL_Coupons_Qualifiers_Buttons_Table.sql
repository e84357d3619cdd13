IF OBJECT_ID('[MELVAVEL.Coupons.Qualifiers.Buttons]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Coupons.Qualifiers.Buttons] (
	[CouponQualifierId] uniqueidentifier NOT NULL,
	[ButtonId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([CouponQualifierId], [ButtonId])
)
