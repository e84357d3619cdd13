IF OBJECT_ID('[Security.Rights]') IS NULL
CREATE TABLE [dbo].[Security.Rights] (
	[RightId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[RightName] nvarchar(255) NOT NULL,
	[RightTitle] nvarchar(255) NULL,
	[RightDescription] nvarchar(max) NULL,
	PRIMARY KEY ([RightId])
)
