IF OBJECT_ID('[MELVAVEL.Deployment.History.Site.TaxRates]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Deployment.History.Site.TaxRates] (
	[SiteId] uniqueidentifier NOT NULL,
	[TaxRateId] uniqueidentifier NOT NULL,
	PRIMARY KEY ([SiteId], [TaxRateId])
)
