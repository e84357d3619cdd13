IF OBJECT_ID('[MELVAVEL.CostCenters]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.CostCenters] (
	[CostCenterId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[CostCenterNumber] int NULL,
	[CostCenterName] nvarchar(255) NULL,
	[CostCenterDescription] nvarchar(255) NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([CostCenterId])
)
