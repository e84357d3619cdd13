IF OBJECT_ID('[MELVAVEL.Projects.Items]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Projects.Items] (
	[ProjectId] uniqueidentifier NOT NULL,
	[ObjectId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([ProjectId], [ObjectId])
)
