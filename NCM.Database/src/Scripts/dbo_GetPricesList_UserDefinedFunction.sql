IF OBJECT_ID('[GetPricesList]') IS NOT NULL
DROP FUNCTION [dbo].[GetPricesList]
GO
CREATE FUNCTION [dbo].[GetPricesList] (@ItemId uniqueidentifier, @PriceTierId uniqueidentifier)
RETURNS nvarchar(max)
AS
BEGIN
	RETURN (SELECT STRING_AGG(CAST(pr.ItemPrice AS nvarchar(30)), ',') FROM [MELVAVEL.Items.Prices] pr
		WHERE pr.ItemId = @ItemId AND pr.PriceTierId = @PriceTierId)
END
