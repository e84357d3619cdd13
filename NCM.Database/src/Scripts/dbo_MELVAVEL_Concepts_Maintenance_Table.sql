IF OBJECT_ID('[MELVAVEL.Concepts.Maintenance]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Concepts.Maintenance] (
	[ConceptMaintenanceId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[TestTrackNumber] int NULL,
	[MaintenanceDescription] nvarchar(255) NULL,
	[DateIssued] datetime NULL,
	[Success] bit NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ConceptMaintenanceId])
)
