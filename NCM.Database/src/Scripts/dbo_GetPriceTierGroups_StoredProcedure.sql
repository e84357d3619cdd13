IF OBJECT_ID('[GetPriceTierGroups]') IS NOT NULL
DROP PROCEDURE [dbo].[GetPriceTierGroups]
GO
CREATE PROCEDURE [dbo].[GetPriceTierGroups]
	@ConceptId uniqueidentifier
AS
SELECT PriceTierGroupId, PriceTierGroupName, PriceTierGroupDescription FROM [MELVAVEL.PriceTierGroups] WHERE ConceptId = @ConceptId ORDER BY PriceTierGroupName
