IF OBJECT_ID('[DIFS.Packages]') IS NULL
CREATE TABLE [dbo].[DIFS.Packages] (
	[PackageId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[PackageName] nvarchar(255) NULL,
	[PackageDescription] nvarchar(255) NULL,
	[JobId] uniqueidentifier NULL,
	[PackageData] nvarchar(max) NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([PackageId])
)
