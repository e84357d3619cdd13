IF OBJECT_ID('[GetSiteGroups]') IS NOT NULL
DROP PROCEDURE [dbo].[GetSiteGroups]
GO
CREATE PROCEDURE [dbo].[GetSiteGroups]
	@ConceptId uniqueidentifier
AS
SELECT GroupId, GroupName, GroupDescription FROM [MELVAVEL.Groups] WHERE ConceptId = @ConceptId ORDER BY GroupName
