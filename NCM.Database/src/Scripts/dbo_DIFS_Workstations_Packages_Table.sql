IF OBJECT_ID('[DIFS.Workstations.Packages]') IS NULL
CREATE TABLE [dbo].[DIFS.Workstations.Packages] (
	[WorkstationId] uniqueidentifier NOT NULL,
	[PackageId] uniqueidentifier NOT NULL,
	[PackageStatusId] int NULL,
	[StatusDate] datetime NULL,
	PRIMARY KEY ([WorkstationId], [PackageId])
)
