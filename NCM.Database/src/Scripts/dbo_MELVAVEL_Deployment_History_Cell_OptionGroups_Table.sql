IF OBJECT_ID('[MELVAVEL.Deployment.History.Cell.OptionGroups]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History.Cell.OptionGroups] (
	[CellId] uniqueidentifier NOT NULL,
	[OptionGroupId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([CellId], [OptionGroupId])
)
