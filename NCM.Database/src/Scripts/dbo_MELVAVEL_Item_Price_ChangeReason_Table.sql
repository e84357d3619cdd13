IF OBJECT_ID('[MELVAVEL.Item.Price.ChangeReason]') IS NULL
CREATE TABLE [dbo].[MELVAVEL.Item.Price.ChangeReason] (
	[ItemPriceChangeReasonId] uniqueidentifier NOT NULL DEFAULT (NEWID()),
	[ConceptId] uniqueidentifier NULL,
	[Reason] nvarchar(max) NULL,
	PRIMARY KEY ([ItemPriceChangeReasonId])
)
