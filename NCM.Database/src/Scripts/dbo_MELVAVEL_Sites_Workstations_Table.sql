IF OBJECT_ID('[MELVAVEL.Sites.Workstations]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Sites.Workstations] (
	[SiteId] uniqueidentifier NOT NULL,
	[WorkstationId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([SiteId], [WorkstationId])
)
