IF OBJECT_ID('[MELVAVEL.WorkstationNics]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.WorkstationNics] (
	[WorkstationNicID] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[WorkstationID] uniqueidentifier NULL,
	[IPAddress] nvarchar(255) NULL,
	[MacAddress] nvarchar(255) NULL,
	[Assigned] bit NULL,
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([WorkstationNicID])
)
