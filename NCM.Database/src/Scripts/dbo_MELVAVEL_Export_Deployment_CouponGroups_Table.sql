IF OBJECT_ID('[MELVAVEL.Export.Deployment.CouponGroups]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Export.Deployment.CouponGroups] (
	[ExportId] uniqueidentifier NOT NULL,
	[CouponId] uniqueidentifier NOT NULL,
	[Members] nvarchar(max) NULL,
	PRIMARY KEY ([ExportId], [CouponId])
)
