IF OBJECT_ID('[Version]') IS NULL
CREATE TABLE [dbo].[Version] (
	[VersionNumber] nvarchar(50) NOT NULL,
	[VersionDate] datetime NULL,
	PRIMARY KEY ([VersionNumber])
)
