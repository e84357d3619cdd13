IF OBJECT_ID('[GetSitePrepCategoryNumber]') IS NOT NULL
DROP FUNCTION [dbo].[GetSitePrepCategoryNumber]
GO
CREATE FUNCTION [dbo].[GetSitePrepCategoryNumber] (@SiteId uniqueidentifier, @PrepCategoryId uniqueidentifier)
RETURNS int
AS
BEGIN
	RETURN (SELECT sp.SitePrepCategoryNumber FROM [MELVAVEL.Sites.PrepCategory.Mapping] pm
		INNER JOIN [MELVAVEL.Sites.PrepCategories] sp ON sp.SitePrepCategoryId = pm.SitePrepCategoryId
		WHERE pm.SiteId = @SiteId AND pm.PrepCategoryId = @PrepCategoryId)
END
