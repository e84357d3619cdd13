IF OBJECT_ID('[MELVAVEL.Properties]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Properties] (
	[ObjectId] uniqueidentifier NOT NULL,
	[PropertyName] nvarchar(255) NOT NULL,
	[PropertyDescription] nvarchar(255) NULL,
	[PropertyValue] nvarchar(max) NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([ObjectId], [PropertyName])
)
