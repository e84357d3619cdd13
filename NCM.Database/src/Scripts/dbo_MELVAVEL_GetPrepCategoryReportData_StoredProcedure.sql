IF OBJECT_ID('[MELVAVEL.GetPrepCategoryReportData]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.GetPrepCategoryReportData]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.GetPrepCategoryReportData]
	@ConceptId uniqueidentifier
AS
SELECT s.SiteName, pc.PrepCategoryNumber, pc.PrepCategoryName, sp.SitePrepCategoryNumber, sp.SitePrepCategoryName
FROM [MELVAVEL.PrepCategories] pc
LEFT OUTER JOIN [MELVAVEL.Sites.PrepCategory.Mapping] pm ON pm.PrepCategoryId = pc.PrepCategoryId
LEFT OUTER JOIN [MELVAVEL.Sites.PrepCategories] sp ON sp.SitePrepCategoryId = pm.SitePrepCategoryId
LEFT OUTER JOIN [MELVAVEL.Sites] s ON s.SiteId = pm.SiteId
WHERE pc.ConceptId = @ConceptId
ORDER BY s.SiteName, pc.PrepCategoryNumber
