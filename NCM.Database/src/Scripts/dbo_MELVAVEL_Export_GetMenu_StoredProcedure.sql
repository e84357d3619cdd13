IF OBJECT_ID('[MELVAVEL.Export.GetMenu]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.Export.GetMenu]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.Export.GetMenu]
	@SiteId uniqueidentifier,
	@ConceptId uniqueidentifier
AS
SELECT m.MenuId, m.MenuNumber, m.MenuName FROM [MELVAVEL.Menus] m
INNER JOIN [MELVAVEL.Projects.Items] pj ON pj.ObjectId = m.MenuId
INNER JOIN [MELVAVEL.Projects.Sites] ps ON ps.ProjectId = pj.ProjectId
WHERE ps.SiteId = @SiteId AND m.ConceptId = @ConceptId AND m.Disabled = 0
ORDER BY m.MenuNumber
