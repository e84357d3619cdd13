IF OBJECT_ID('[GetPriceTier]') IS NOT NULL
DROP PROCEDURE [dbo].[GetPriceTier]
GO
CREATE PROCEDURE [dbo].[GetPriceTier]
	@PriceTierGroupId uniqueidentifier
AS
SELECT PriceTierId, PriceTierName, PriceTierDescription FROM [MELVAVEL.PriceTiers] WHERE PriceTierGroupId = @PriceTierGroupId ORDER BY PriceTierName
