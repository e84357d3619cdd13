IF OBJECT_ID('[MELVAVEL.Deployment.History.Cell.CouponGroups]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History.Cell.CouponGroups] (
	[CellId] uniqueidentifier NOT NULL,
	[CouponGroupId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([CellId], [CouponGroupId])
)
