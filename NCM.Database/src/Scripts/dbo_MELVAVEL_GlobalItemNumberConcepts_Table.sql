IF OBJECT_ID('[MELVAVEL.GlobalItemNumberConcepts]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.GlobalItemNumberConcepts] (
	[GlobalItemNumber] int NOT NULL,
	[ConceptNames] nvarchar(max) NULL,
	PRIMARY KEY ([GlobalItemNumber])
)
