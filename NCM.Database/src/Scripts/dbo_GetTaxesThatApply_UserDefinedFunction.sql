IF OBJECT_ID('[GetTaxesThatApply]') IS NOT NULL
DROP FUNCTION [dbo].[GetTaxesThatApply]
GO
CREATE FUNCTION [dbo].[GetTaxesThatApply] (@MenuId uniqueidentifier, @TaxTierId uniqueidentifier)
RETURNS nvarchar(max)
AS
BEGIN
	RETURN (SELECT STRING_AGG(CASE WHEN t.UseTaxRules = 1 THEN 'Y' ELSE 'N' END, ',') FROM [MELVAVEL.TaxTiers.Menu.Taxes] t
		WHERE t.MenuId = @MenuId AND t.TaxTierId = @TaxTierId)
END
