IF OBJECT_ID('[GetTaxTierItemOverride]') IS NOT NULL
DROP FUNCTION [dbo].[GetTaxTierItemOverride]
GO
CREATE FUNCTION [dbo].[GetTaxTierItemOverride] (@TaxTierId uniqueidentifier, @ItemId uniqueidentifier, @TaxNumber int)
RETURNS nvarchar(1)
AS
BEGIN
	RETURN (SELECT CASE WHEN EXISTS (SELECT * FROM [MELVAVEL.TaxTier.Item.Override.Tax] o
		WHERE o.TaxTierId = @TaxTierId AND o.ItemId = @ItemId AND o.TaxNumber = @TaxNumber AND o.UseTaxRules = 1) THEN 'Y' ELSE 'N' END)
END
