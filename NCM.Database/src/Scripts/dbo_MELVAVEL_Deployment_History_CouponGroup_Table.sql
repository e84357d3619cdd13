IF OBJECT_ID('[MELVAVEL.Deployment.History.CouponGroup]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History.CouponGroup] (
	[CouponGroupId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[DeploymentHistoryId] uniqueidentifier NULL,
	[CouponGroupNumber] int NULL,
	[CouponGroupName] nvarchar(255) NULL,
	[CouponGroupData] nvarchar(max) NULL,
	PRIMARY KEY ([CouponGroupId])
)
