IF OBJECT_ID('[MELVAVEL.Deployment.History.OrderScreen.Cells]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History.OrderScreen.Cells] (
	[OrderScreenId] uniqueidentifier NOT NULL,
	[CellId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([OrderScreenId], [CellId])
)
