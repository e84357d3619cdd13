IF OBJECT_ID('[ItemReport]') IS NOT NULL
DROP PROCEDURE [dbo].[ItemReport]
GO
CREATE PROCEDURE [dbo].[ItemReport]
	@ConceptName nvarchar(255)
AS
SELECT c.ConceptName, i.ItemOverrideNumber AS ItemNumber, i.ItemName, i.ItemDescription,
	mj.MajorCategoryNumber, mj.MajorCategoryName, mi.MinorCategoryNumber, mi.MinorCategoryName, i.Disabled
FROM [MELVAVEL.Items] i
INNER JOIN [MELVAVEL.Concepts] c ON c.ConceptId = i.ConceptId
LEFT OUTER JOIN [MELVAVEL.MajorCategories] mj ON mj.MajorCategoryID = i.MajorCategoryId
LEFT OUTER JOIN [MELVAVEL.MinorCategories] mi ON mi.MinorCategoryID = i.MinorCategoryId
WHERE c.ConceptName = @ConceptName
ORDER BY i.ItemOverrideNumber
