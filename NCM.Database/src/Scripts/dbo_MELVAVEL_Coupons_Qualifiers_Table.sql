IF OBJECT_ID('[MELVAVEL.Coupons.Qualifiers]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Coupons.Qualifiers] (
	[CouponQualifierId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[CouponId] uniqueidentifier NULL,
	[CouponItemSequence] int NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([CouponQualifierId])
)
