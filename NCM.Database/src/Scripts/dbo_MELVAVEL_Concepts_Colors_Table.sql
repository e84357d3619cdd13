IF OBJECT_ID('[MELVAVEL.Concepts.Colors]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Concepts.Colors] (
	[ConceptId] uniqueidentifier NOT NULL,
	[ConceptColorNumber] int NOT NULL,
	[ColorNumber] int NULL,
	[ColorARGB] int NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ConceptId], [ConceptColorNumber])
)
