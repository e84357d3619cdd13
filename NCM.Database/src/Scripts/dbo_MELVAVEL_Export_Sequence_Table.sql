IF OBJECT_ID('[MELVAVEL.Export.Sequence]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Export.Sequence] (
	[SequenceName] nvarchar(255) NOT NULL,
	[SequenceValue] int NULL,
	PRIMARY KEY ([SequenceName])
)
