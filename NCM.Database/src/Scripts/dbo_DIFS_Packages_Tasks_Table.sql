IF OBJECT_ID('[DIFS.Packages.Tasks]') IS NULL
CREATE TABLE [dbo].[DIFS.Packages.Tasks] (
	[PackageId] uniqueidentifier NOT NULL,
	[TaskId] uniqueidentifier NOT NULL,
	[SequenceNumber] int NULL,
	PRIMARY KEY ([PackageId], [TaskId])
)
