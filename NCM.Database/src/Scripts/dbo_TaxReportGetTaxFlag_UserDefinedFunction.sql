IF OBJECT_ID('[TaxReportGetTaxFlag]') IS NOT NULL
DROP FUNCTION [dbo].[TaxReportGetTaxFlag]
GO
CREATE FUNCTION [dbo].[TaxReportGetTaxFlag] (@TaxTierId uniqueidentifier, @MajorCategoryId uniqueidentifier, @TaxNumber int)
RETURNS nvarchar(1)
AS
BEGIN
	RETURN (SELECT CASE WHEN EXISTS (SELECT * FROM [MELVAVEL.TaxTiers.MajorCategory.Taxes] t
		WHERE t.TaxTierId = @TaxTierId AND t.MajorCategoryId = @MajorCategoryId AND t.TaxNumber = @TaxNumber AND t.UseTaxRules = 1) THEN 'Y' ELSE 'N' END)
END
