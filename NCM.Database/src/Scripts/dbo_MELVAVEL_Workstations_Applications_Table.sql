IF OBJECT_ID('[MELVAVEL.Workstations.Applications]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Workstations.Applications] (
	[WorkstationId] uniqueidentifier NOT NULL,
	[ApplicationId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([WorkstationId], [ApplicationId])
)
