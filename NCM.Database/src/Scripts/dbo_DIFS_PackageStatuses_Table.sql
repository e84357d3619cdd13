IF OBJECT_ID('[DIFS.PackageStatuses]') IS NULL
CREATE TABLE [dbo].[DIFS.PackageStatuses] (
	[PackageStatusId] int NOT NULL,
	[PackageStatusName] nvarchar(255) NULL,
	PRIMARY KEY ([PackageStatusId])
)
