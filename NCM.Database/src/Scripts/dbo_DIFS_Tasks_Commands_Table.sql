IF OBJECT_ID('[DIFS.Tasks.Commands]') IS NULL
CREATE TABLE [dbo].[DIFS.Tasks.Commands] (
	[TaskId] uniqueidentifier NOT NULL,
	[CommandId] uniqueidentifier NOT NULL,
	[SequenceNumber] int NULL,
	PRIMARY KEY ([TaskId], [CommandId])
)
