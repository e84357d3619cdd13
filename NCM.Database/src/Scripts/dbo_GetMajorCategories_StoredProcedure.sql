IF OBJECT_ID('[GetMajorCategories]') IS NOT NULL
DROP PROCEDURE [dbo].[GetMajorCategories]
GO
CREATE PROCEDURE [dbo].[GetMajorCategories]
	@ConceptId uniqueidentifier
AS
SELECT MajorCategoryID, MajorCategoryNumber, MajorCategoryName FROM [MELVAVEL.MajorCategories] WHERE ConceptId = @ConceptId ORDER BY MajorCategoryNumber
