IF OBJECT_ID('[MELVAVEL.GetTaxReportHeader]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.GetTaxReportHeader]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.GetTaxReportHeader]
	@ConceptId uniqueidentifier
AS
SELECT t.TaxTierId, t.TaxTierName, l.TaxLevelNumber, l.TaxLevelName
FROM [MELVAVEL.TaxTiers] t
LEFT OUTER JOIN [MELVAVEL.TaxTiers.TaxLevels] l ON l.TaxTierId = t.TaxTierId
WHERE t.ConceptId = @ConceptId
ORDER BY t.TaxTierName, l.TaxLevelNumber
