IF OBJECT_ID('[MELVAVEL.Export.Button.CouponGroup]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Export.Button.CouponGroup] (
	[ExportButtonId] uniqueidentifier NOT NULL,
	[CouponId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([ExportButtonId], [CouponId])
)
