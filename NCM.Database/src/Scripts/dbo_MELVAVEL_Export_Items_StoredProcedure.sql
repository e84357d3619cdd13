IF OBJECT_ID('[MELVAVEL.Export.Items]') IS NOT NULL
DROP PROCEDURE [dbo].[MELVAVEL.Export.Items]
GO
CREATE PROCEDURE [dbo].[MELVAVEL.Export.Items]
	@SiteId uniqueidentifier = NULL,
	@GroupId uniqueidentifier = NULL,
	@ConceptId uniqueidentifier,
	@MultiSite bit = 0,
	@CreatedBy uniqueidentifier = NULL,
	@Version1 bit = 0
AS
EXEC [dbo].[MELVAVEL.Export.GetItems] @SiteId, @GroupId, @ConceptId, @MultiSite
RETURN 0
