IF OBJECT_ID('[GetTaxFlags]') IS NOT NULL
DROP FUNCTION [dbo].[GetTaxFlags]
GO
CREATE FUNCTION [dbo].[GetTaxFlags] (@MinorCategoryId uniqueidentifier, @TaxTierId uniqueidentifier, @TaxNumber int)
RETURNS nvarchar(1)
AS
BEGIN
	RETURN (SELECT CASE WHEN EXISTS (SELECT * FROM [MELVAVEL.TaxTiers.MinorCategory.Taxes] t
		WHERE t.TaxTierId = @TaxTierId AND t.MinorCategoryId = @MinorCategoryId AND t.TaxNumber = @TaxNumber AND t.UseTaxRules = 1) THEN 'Y' ELSE 'N' END)
END
