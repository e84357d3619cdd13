IF OBJECT_ID('[Security.Users.Accounts]') IS NULL
CREATE TABLE [dbo].[Security.Users.Accounts] (
	[UserId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[UserName] nvarchar(255) NOT NULL,
	[UserPassword] nvarchar(255) NULL,
	[UserDisabled] bit NOT NULL DEFAULT (0),
	PRIMARY KEY ([UserId])
)
GO
INSERT INTO [Security.Users.Accounts] (UserId, UserName, UserPassword, UserDisabled)
SELECT '11111111-1111-1111-1111-111111111111', 'admin', '4d912133b5ad86cf6f041226b5a9e68589594e26c1807e9c6988385016b83cce', 0
WHERE NOT EXISTS (SELECT * FROM [Security.Users.Accounts])
