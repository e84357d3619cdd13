IF OBJECT_ID('[MELVAVEL.PrepSequences]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.PrepSequences] (
	[PrepSequenceId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[PrepSequenceName] nvarchar(255) NULL,
	[PrepSequenceDescription] nvarchar(255) NULL,
	[PrepSequenceNumber] int NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([PrepSequenceId])
)
