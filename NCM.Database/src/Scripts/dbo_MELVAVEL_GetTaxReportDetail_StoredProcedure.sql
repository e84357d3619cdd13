IF OBJECT_ID('[MELVAVEL.GetTaxReportDetail]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.GetTaxReportDetail]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.GetTaxReportDetail]
	@TaxTierId uniqueidentifier
AS
SELECT mj.MajorCategoryNumber, mj.MajorCategoryName,
	dbo.TaxReportGetTaxFlag(@TaxTierId, mj.MajorCategoryID, 1) AS Tax1,
	dbo.TaxReportGetTaxFlag(@TaxTierId, mj.MajorCategoryID, 2) AS Tax2,
	dbo.TaxReportGetTaxFlag(@TaxTierId, mj.MajorCategoryID, 3) AS Tax3,
	dbo.TaxReportGetTaxFlag(@TaxTierId, mj.MajorCategoryID, 4) AS Tax4
FROM [MELVAVEL.TaxTiers] t
INNER JOIN [MELVAVEL.MajorCategories] mj ON mj.ConceptId = t.ConceptId
WHERE t.TaxTierId = @TaxTierId
ORDER BY mj.MajorCategoryNumber
