IF OBJECT_ID('[Security.Users.Roles]') IS NULL
CREATE TABLE [dbo].[Security.Users.Roles] (
	[UserId] uniqueidentifier NOT NULL,
	[RoleId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([UserId], [RoleId])
)
GO
INSERT INTO [Security.Users.Roles] (UserId, RoleId)
SELECT '11111111-1111-1111-1111-111111111111', '11111111-1111-1111-1111-111111111112'
WHERE NOT EXISTS (SELECT * FROM [Security.Users.Roles])
	AND EXISTS (SELECT * FROM [Security.Users.Accounts] WHERE UserId = '11111111-1111-1111-1111-111111111111')
	AND EXISTS (SELECT * FROM [Security.Roles] WHERE RoleId = '11111111-1111-1111-1111-111111111112')
