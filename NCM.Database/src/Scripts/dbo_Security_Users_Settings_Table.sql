IF OBJECT_ID('[Security.Users.Settings]') IS NULL
CREATE TABLE [dbo].[Security.Users.Settings] (
	[UserId] uniqueidentifier NOT NULL,
	[SettingName] nvarchar(255) NOT NULL,
	[SettingValue] nvarchar(max) NULL,
	PRIMARY KEY ([UserId], [SettingName])
)
