IF OBJECT_ID('[PriceReport]') IS NOT NULL
DROP PROCEDURE [dbo].[PriceReport]
GO
CREATE PROCEDURE [dbo].[PriceReport]
	@ConceptName nvarchar(255)
AS
SELECT c.ConceptName, i.ItemOverrideNumber AS ItemNumber, i.ItemName, pt.PriceTierName, pr.PriceLevelNumber, pr.ItemPrice
FROM [MELVAVEL.Items] i
INNER JOIN [MELVAVEL.Concepts] c ON c.ConceptId = i.ConceptId
INNER JOIN [MELVAVEL.Items.Prices] pr ON pr.ItemId = i.ItemId
INNER JOIN [MELVAVEL.PriceTiers] pt ON pt.PriceTierId = pr.PriceTierId
WHERE c.ConceptName = @ConceptName
ORDER BY i.ItemOverrideNumber, pt.PriceTierName, pr.PriceLevelNumber
