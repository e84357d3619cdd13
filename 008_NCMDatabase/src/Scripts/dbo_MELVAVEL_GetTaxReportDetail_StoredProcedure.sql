IF OBJECT_ID('[MELVAVEL.GetTaxReportDetail]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.GetTaxReportDetail]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.GetTaxReportDetail]
	@TaxTierId uniqueidentifier
AS
SELECT mj.MajorCategoryNumber, mj.MajorCategoryName,
	CASE WHEN EXISTS (SELECT * FROM [MELVAVEL.TaxTiers.MajorCategory.Taxes] x WHERE x.TaxTierId = @TaxTierId AND x.MajorCategoryId = mj.MajorCategoryID AND x.TaxNumber = 1 AND x.UseTaxRules = 1) THEN 'Y' ELSE 'N' END AS Tax1,
	CASE WHEN EXISTS (SELECT * FROM [MELVAVEL.TaxTiers.MajorCategory.Taxes] x WHERE x.TaxTierId = @TaxTierId AND x.MajorCategoryId = mj.MajorCategoryID AND x.TaxNumber = 2 AND x.UseTaxRules = 1) THEN 'Y' ELSE 'N' END AS Tax2,
	CASE WHEN EXISTS (SELECT * FROM [MELVAVEL.TaxTiers.MajorCategory.Taxes] x WHERE x.TaxTierId = @TaxTierId AND x.MajorCategoryId = mj.MajorCategoryID AND x.TaxNumber = 3 AND x.UseTaxRules = 1) THEN 'Y' ELSE 'N' END AS Tax3,
	CASE WHEN EXISTS (SELECT * FROM [MELVAVEL.TaxTiers.MajorCategory.Taxes] x WHERE x.TaxTierId = @TaxTierId AND x.MajorCategoryId = mj.MajorCategoryID AND x.TaxNumber = 4 AND x.UseTaxRules = 1) THEN 'Y' ELSE 'N' END AS Tax4
FROM [MELVAVEL.TaxTiers] t
INNER JOIN [MELVAVEL.MajorCategories] mj ON mj.ConceptId = t.ConceptId
WHERE t.TaxTierId = @TaxTierId
ORDER BY mj.MajorCategoryNumber
