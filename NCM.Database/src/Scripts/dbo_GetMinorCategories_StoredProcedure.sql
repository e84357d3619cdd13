IF OBJECT_ID('[GetMinorCategories]') IS NOT NULL
DROP PROCEDURE [dbo].[GetMinorCategories]
GO
CREATE PROCEDURE [dbo].[GetMinorCategories]
	@MajorCategoryId uniqueidentifier
AS
SELECT MinorCategoryID, MinorCategoryNumber, MinorCategoryName FROM [MELVAVEL.MinorCategories] WHERE MajorCategoryID = @MajorCategoryId ORDER BY MinorCategoryNumber
