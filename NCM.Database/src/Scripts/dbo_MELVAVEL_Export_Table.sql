IF OBJECT_ID('[MELVAVEL.Export]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Export] (
	[ExportId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ConceptId] uniqueidentifier NULL,
	[SiteId] uniqueidentifier NULL,
	[GroupId] uniqueidentifier NULL,
	[ExportDate] datetime NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ExportId])
)
