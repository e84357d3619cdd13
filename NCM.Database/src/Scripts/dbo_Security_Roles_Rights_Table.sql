IF OBJECT_ID('[Security.Roles.Rights]') IS NULL
CREATE TABLE [dbo].[Security.Roles.Rights] (
	[RoleId] uniqueidentifier NOT NULL,
	[RightId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([RoleId], [RightId])
)
