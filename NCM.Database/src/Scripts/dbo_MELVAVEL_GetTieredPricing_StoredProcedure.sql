IF OBJECT_ID('[MELVAVEL.GetTieredPricing]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.GetTieredPricing]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.GetTieredPricing]
	@ConceptId uniqueidentifier,
	@PriceTierId uniqueidentifier
AS
SELECT i.ItemId, i.ItemName, i.ItemOverrideNumber, pr.PriceLevelNumber, pr.ItemPrice
FROM [MELVAVEL.Items] i
INNER JOIN [MELVAVEL.Items.Prices] pr ON pr.ItemId = i.ItemId
WHERE i.ConceptId = @ConceptId AND pr.PriceTierId = @PriceTierId
ORDER BY i.ItemOverrideNumber, pr.PriceLevelNumber
