IF OBJECT_ID('[Security.Roles]') IS NULL
CREATE TABLE [dbo].[Security.Roles] (
	[RoleId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[RoleName] nvarchar(255) NULL,
	[RoleDescription] nvarchar(255) NULL,
	[RoleIsGlobalAdmin] bit NOT NULL DEFAULT (0),
	PRIMARY KEY ([RoleId])
)
GO
INSERT INTO [Security.Roles] (RoleId, RoleName, RoleDescription, RoleIsGlobalAdmin)
SELECT '11111111-1111-1111-1111-111111111112', 'Administrators', 'Global administrators', 1
WHERE NOT EXISTS (SELECT * FROM [Security.Roles])
