IF OBJECT_ID('[MELVAVEL.Deployment.History.TaxRate]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History.TaxRate] (
	[TaxRateId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[DeploymentHistoryId] uniqueidentifier NULL,
	[TaxRateNumber] int NULL,
	[TaxRateName] nvarchar(255) NULL,
	[TaxRateData] nvarchar(max) NULL,
	PRIMARY KEY ([TaxRateId])
)
