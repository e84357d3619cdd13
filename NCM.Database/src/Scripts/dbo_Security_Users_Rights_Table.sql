IF OBJECT_ID('[Security.Users.Rights]') IS NULL
CREATE TABLE [dbo].[Security.Users.Rights] (
	[UserId] uniqueidentifier NOT NULL,
	[RightId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([UserId], [RightId])
)
