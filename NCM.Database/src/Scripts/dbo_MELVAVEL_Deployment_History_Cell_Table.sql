IF OBJECT_ID('[MELVAVEL.Deployment.History.Cell]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History.Cell] (
	[CellId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[DeploymentHistoryId] uniqueidentifier NULL,
	[CellNumber] int NULL,
	[CellName] nvarchar(255) NULL,
	[CellData] nvarchar(max) NULL,
	PRIMARY KEY ([CellId])
)
