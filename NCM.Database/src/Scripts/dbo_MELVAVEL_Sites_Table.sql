IF OBJECT_ID('[MELVAVEL.Sites]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Sites] (
	[SiteId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[SiteName] nvarchar(255) NULL,
	[SiteDescription] nvarchar(255) NULL,
	[SiteAddress1] nvarchar(255) NULL,
	[SiteAddress2] nvarchar(255) NULL,
	[SiteCity] nvarchar(255) NULL,
	[SitePostalCode] nvarchar(50) NULL,
	[SiteState] nvarchar(255) NULL,
	[SitePhone] nvarchar(50) NULL,
	[DiscountTierId] uniqueidentifier NULL,
	[TaxTierId] uniqueidentifier NULL,
	[ShiftTierId] uniqueidentifier NULL,
	[TaxRateTierId] uniqueidentifier NULL,
	[SiteNumber] nvarchar(255) NULL,
	[ConceptId] uniqueidentifier NULL,
	[Disabled] bit NULL DEFAULT (0),
	[CreatedDate] datetime NULL DEFAULT (GETDATE()),
	[CreatedBy] uniqueidentifier NULL,
	[ModifiedDate] datetime NULL DEFAULT (GETDATE()),
	[ModifiedBy] uniqueidentifier NULL,
	PRIMARY KEY ([SiteId])
)
