IF OBJECT_ID('[GetItemPrice]') IS NOT NULL
DROP FUNCTION [dbo].[GetItemPrice]
GO
CREATE FUNCTION [dbo].[GetItemPrice] (@ItemId uniqueidentifier, @PriceTierId uniqueidentifier, @PriceLevelNumber int)
RETURNS money
AS
BEGIN
	RETURN (SELECT ISNULL(MAX(ItemPrice), 0) FROM [MELVAVEL.Items.Prices]
		WHERE ItemId = @ItemId AND PriceTierId = @PriceTierId AND PriceLevelNumber = @PriceLevelNumber)
END
