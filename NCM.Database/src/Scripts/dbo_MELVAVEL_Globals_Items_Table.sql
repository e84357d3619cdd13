IF OBJECT_ID('[MELVAVEL.Globals.Items]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Globals.Items] (
	[GlobalItemId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[GlobalItemName] nvarchar(255) NULL,
	[GlobalItemDescription] nvarchar(255) NULL,
	[GlobalItemNumber] int NULL,
	[GlobalItemAlternateNumber] int NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([GlobalItemId])
)
